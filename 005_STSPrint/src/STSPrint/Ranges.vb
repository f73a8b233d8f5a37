Namespace STSPrint
''' <summary>
''' Operating-limit tables for the test set, plus lookups that read them. Each table is a list of
''' breakpoints sorted by ascending x (frequency, voltage, current, time or temperature). Each
''' breakpoint carries a mode. A lookup finds the first breakpoint i at or above the input. If point
''' i-1 is INTERPOLATE_, it returns the straight line between points i-1 and i. If point i-1 is
''' LIMIT_, it returns point i's value flat across that segment. The mode therefore belongs to the
''' lower end of a segment, and the last point's mode is never read. The Initialize subs must run
''' before any lookup, because the lookups index these arrays without checking for an empty slot.
''' </summary>
Module ranges

    ''' <summary>
    ''' 26 slots indexed by RANGE_OUTPUTS, so every value used must be at most 25. Each slot holds a
    ''' boxed structure of the type its range's lookup casts back to.
    ''' </summary>
    Public OutputRangeDetails230V(25) As Object
    ''' <summary>
    ''' Same layout as the 230 V table. It is used when DIAG_V_Voltage is below 220.
    ''' </summary>
    Public OutputRangeDetails110V(25) As Object
    ''' <summary>
    ''' A single slot holding the boxed struct_ReactorInductance. InitializeReactorInductanceCurve
    ''' stores it and GetRealReactance reads it back from index 0. Like every Object array element,
    ''' the slot is Nothing until that sub has run.
    ''' </summary>
    Public ReactorInductanceDetails(0) As Object
    ''' <summary>
    ''' Uses the same one-slot pattern for the diode curve. InitializeDiodesVoltageDropCurve writes
    ''' index 0, and GetRealVoltageDrop converts that slot back to struct_DiodesVoltageDrop.
    ''' </summary>
    Public DiodesVoltageDrop20ADetails(0) As Object
    ''' <summary>
    ''' Index 0 stays empty. Indexes 1 to 3 match the standard enum values used by
    ''' GetRealStepAndTouchStandard.
    ''' </summary>
    Public StepAndTouchDetails(3) As Object
    ''' <summary>
    ''' 11 slots indexed by enumSTLG_RANGES.
    ''' </summary>
    Public OutputRangeDetailsSTLG(10) As Object
    ''' <summary>
    ''' Four positional slots. Their meaning is fixed by the Select in GetRealBuxGenerationTime.
    ''' </summary>
    Public BuxTimeDetails110V(3) As Object
    ''' <summary>
    ''' The 230 V counterpart of BuxTimeDetails110V, with the same four positional slots.
    ''' GetRealBuxGenerationTime picks this table whenever DIAG_V_Voltage is 220 or more.
    ''' </summary>
    Public BuxTimeDetails230V(3) As Object
    ''' <summary>
    ''' One slot for the struct_MagnetoLimits curve of time against current.
    ''' InitializeMagnetoRangeCurve writes it and GetRealMagnetoTime reads it.
    ''' </summary>
    Public MagnetoRangeDetails(0) As Object
    ''' <summary>
    ''' One slot for the struct_MagnetoKLimits factor curve over temperature.
    ''' InitializeMagnetoRangeKCurve writes it and GetRealMagnetoK reads it.
    ''' </summary>
    Public MagnetoRangeKDetails(0) As Object
    ''' <summary>
    ''' A struct_Inputs value held by the module. Its four members are structures of Doubles, so
    ''' assigning def_inputs to another variable copies all twelve numbers, and the copy shares
    ''' nothing with this field.
    ''' </summary>
    Public def_inputs As struct_Inputs


    ''' <summary>
    ''' Fills the 230 V slots. One scratch structure per type is reused across ranges, and every
    ''' store goes through Clone so the slots share no arrays.
    ''' </summary>
    Public Sub InitializeOutputRangeDetails230V()

        ' Structure locals start with every Double at 0 and every array field at Nothing. Each
        ' CurveLimits or tier array must therefore be allocated before Clone is called on the
        ' structure that holds it.
        Dim rangeBuxDetails110V As struct_BUX_OUTPUTDETAILS
        Dim rangeBuxDetails230V As struct_BUX_OUTPUTDETAILS

        ' rangeHIACDetails is the scratch for the five slots from AC_800A_ to AC_100A_. They share
        ' one curve and differ only in the scalar fields written further down.
        Dim rangeHIACDetails As struct_HIGHIAC_OUTPUTDETAILS
        Dim rangeHVACDetails As struct_HIGHVAC_OUTPUTDETAILS
        ' The 12 kV scratch is the one structure in this sub whose four tier arrays are sized to a
        ' single element each.
        Dim rangeHVACDetails12kVClass As struct_HIGHVAC12KV_OUTPUTDETAILS

        ' Scratch for the four DC current ranges. It holds no arrays, so the value stored in each
        ' slot is already independent of the scratch.
        Dim rangeIEETRPDetails As struct_HIGHICC_OUTPUTDETAILS
        Dim rangeLIACDetails As struct_LOWIAC_OUTPUTDETAILS
        Dim rangeLVACDetails As struct_LOWVAC_OUTPUTDETAILS

        Dim rangeLIEETRPDetails As struct_LOWICC_OUTPUTDETAILS

        Dim rangeExtPLIACDetails As struct_HIGHIAC_OUTPUTDETAILS

        '230V

        rangeHIACDetails.CurveLimits = New struct_CURVE_LIMITS() {}

        'junior injection test set

        ReDim rangeHIACDetails.CurveLimits(12)
        ' Below 15 Hz the lookup extrapolates the 15 to 19.9 Hz segment. Both ends hold 400, so
        ' its slope is 0 and any lower frequency, such as 10 Hz, still returns 400.
        rangeHIACDetails.CurveLimits(0).freq = 15#
        rangeHIACDetails.CurveLimits(0).value = 400
        rangeHIACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 19.9 and 20 Hz points form a near-vertical rise from 400 to 600. Example at 19.95
        ' Hz: slope 200 / 0.1 = 2000, giving 400 + 2000 × 0.05 = 500. Closing the gap to zero
        ' would divide by zero.
        rangeHIACDetails.CurveLimits(1).freq = 19.9
        rangeHIACDetails.CurveLimits(1).value = 400
        rangeHIACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHIACDetails.CurveLimits(2).freq = 20#
        rangeHIACDetails.CurveLimits(2).value = 600
        rangeHIACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 50 to 60 Hz both ends hold 800, so the curve is flat at its peak and 55 Hz returns
        ' 800.
        rangeHIACDetails.CurveLimits(3).freq = 50#
        rangeHIACDetails.CurveLimits(3).value = 800
        rangeHIACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHIACDetails.CurveLimits(4).freq = 60#
        rangeHIACDetails.CurveLimits(4).value = 800
        rangeHIACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 60 to 100 Hz segment falls 80 over 40 Hz, a slope of −2, so 80 Hz returns 800 − 2 ×
        ' 20 = 760.
        rangeHIACDetails.CurveLimits(5).freq = 100.0#
        rangeHIACDetails.CurveLimits(5).value = 720
        rangeHIACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' LIMIT_ on the 125 Hz point makes the whole 125–150 Hz segment return the 150 Hz value,
        ' so 130 Hz gives 500. Exactly 125 Hz still matches the segment below and gives 600.
        ' Example at 110 Hz on the 100–125 Hz segment: 720 − 4.8 × 10 = 672.
        rangeHIACDetails.CurveLimits(6).freq = 125.0#
        rangeHIACDetails.CurveLimits(6).value = 600
        rangeHIACDetails.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(7).freq = 150.0#
        rangeHIACDetails.CurveLimits(7).value = 500
        rangeHIACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 150 Hz point is INTERPOLATE_, so 150–210 Hz is linear. Example at 200 Hz: 500 −
        ' 1.667 × 50 = 416.7. From 210 Hz on, each point is LIMIT_, giving steps: 210–250 Hz
        ' returns 340, 250–300 Hz returns 280, 300–400 Hz returns 200 and 400–500 Hz returns 100.
        rangeHIACDetails.CurveLimits(8).freq = 210
        rangeHIACDetails.CurveLimits(8).value = 400
        rangeHIACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(9).freq = 250
        rangeHIACDetails.CurveLimits(9).value = 340
        rangeHIACDetails.CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(10).freq = 300
        rangeHIACDetails.CurveLimits(10).value = 280
        rangeHIACDetails.CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(11).freq = 400
        rangeHIACDetails.CurveLimits(11).value = 200
        rangeHIACDetails.CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_

        ' 500 Hz is the top of this curve. GetMaxOutput returns 0 for AC_800A_ above it.
        rangeHIACDetails.CurveLimits(12).freq = 500
        rangeHIACDetails.CurveLimits(12).value = 100
        rangeHIACDetails.CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_

        ' AC_800A_ through AC_100A_ all keep the curve built above. Only maxVA, maxtime and the
        ' duty times change from one range to the next.
        rangeHIACDetails.maxVA = 4800
        ' GetMaxOutput reads only CurveLimits from these slots. maxVA, maxtime, dutyON and dutyOFF
        ' are stored alongside the curve, and no lookup in this module reads them.
        rangeHIACDetails.maxtime = 25
        rangeHIACDetails.dutyON = 5  'sec
        ' One duty cycle here is 5 s on plus 55 s off. That is a 60 s period with 5 / 60 ≈ 8.3 %
        ' on time.
        rangeHIACDetails.dutyOFF = 55 'sec

        ' Clone gives this slot its own copy of CurveLimits. The next four ranges keep writing
        ' into the same scratch structure and share its curve array, so storing without Clone
        ' would leave every slot pointing at one array.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_800A_) = rangeHIACDetails.Clone

        ' The lower current allows a longer run. This slot holds maxtime 200 against 25 for
        ' AC_800A_, with a 30 s cycle of 5 s on and 25 s off.
        rangeHIACDetails.maxVA = 3780
        rangeHIACDetails.maxtime = 200
        rangeHIACDetails.dutyON = 5  'sec
        rangeHIACDetails.dutyOFF = 25 'sec

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_500A_) = rangeHIACDetails.Clone

        ' A cycle of 5 s on and 5 s off gives AC_300A_ a 50 % on time, with maxVA stepped down to
        ' 2560.
        rangeHIACDetails.maxVA = 2560
        rangeHIACDetails.maxtime = 500
        rangeHIACDetails.dutyON = 5  'sec
        rangeHIACDetails.dutyOFF = 5 'sec

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_300A_) = rangeHIACDetails.Clone

        ' Here the on time exceeds the off time: 10 s of every 15 s cycle, about 67 %.
        rangeHIACDetails.maxVA = 1940
        rangeHIACDetails.maxtime = 900
        rangeHIACDetails.dutyON = 10  'sec
        rangeHIACDetails.dutyOFF = 5 'sec

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_200A_) = rangeHIACDetails.Clone

        rangeHIACDetails.maxVA = 1300
        ' 10800 s is three hours. This is the same maxtime as the longest high-voltage tier and
        ' the 12 kV range.
        rangeHIACDetails.maxtime = 10800
        ' dutyON reads the maxtime set just above, so this range gets 10800 s on and 0 s off. Keep
        ' maxtime first if the order changes.
        rangeHIACDetails.dutyON = rangeHIACDetails.maxtime  'sec
        ' With dutyOFF at 0, this range has no forced rest within its cycle.
        rangeHIACDetails.dutyOFF = 0 'sec

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_100A_) = rangeHIACDetails.Clone


        'output 800А DC


        rangeIEETRPDetails.ICC = 400
        ' GetMaxOutput does not read ICC for DC ranges. It returns its own fixed values.
        rangeIEETRPDetails.maxW = 2600
        ' ICC, maxW and maxtime are the only fields of struct_HIGHICC_OUTPUTDETAILS. The DC ranges
        ' carry no frequency curve.
        rangeIEETRPDetails.maxtime = 140

        ' The structure holds only Doubles, so the copy stored here is unaffected when the scratch
        ' fields are overwritten for DC_300A_ next.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.DC_400A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 300
        ' maxW divided by ICC is 6.5 for the 400, 300 and 200 A ranges, for example 1950 / 300 =
        ' 6.5. It is 6.3 for the 100 A range, from 630 / 100.
        rangeIEETRPDetails.maxW = 1950
        rangeIEETRPDetails.maxtime = 180

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.DC_300A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 200
        rangeIEETRPDetails.maxW = 1300
        ' maxtime rises as current falls. It goes from 140 s at 400 A, through 180 s and this
        ' 10800 s, to 36000 s (ten hours) at 100 A.
        rangeIEETRPDetails.maxtime = 10800

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.DC_200A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 100
        rangeIEETRPDetails.maxW = 630
        rangeIEETRPDetails.maxtime = 36000

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.DC_100A_) = rangeIEETRPDetails.Clone


        ' '-----------------------------


        '230V
        'junior injection  ac 6A

        rangeLIACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ' At 15 Hz the 6 A curve derates to 40 % (2.4 of 6), the same ratio as the 140 V and 70 V
        ' curves (56 of 140, 28 of 70). Example at 25 Hz: slope 3.6 / 25 = 0.144, giving 2.4 +
        ' 0.144 × 10 = 3.84.
        ReDim rangeLIACDetails.CurveLimits(2)
        rangeLIACDetails.CurveLimits(0).freq = 15#
        rangeLIACDetails.CurveLimits(0).value = 2.4
        rangeLIACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeLIACDetails.CurveLimits(1).freq = 40
        rangeLIACDetails.CurveLimits(1).value = 6
        rangeLIACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 40 to 500 Hz both ends hold 6, so the curve is flat at the full 6 A. Above 500 Hz
        ' no point matches, and GetMaxOutput returns 0.
        rangeLIACDetails.CurveLimits(2).freq = 500
        rangeLIACDetails.CurveLimits(2).value = 6
        rangeLIACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' AC_6A_ and AC_6A_V140_ share this curve and maxVA, and only maxV differs. GetMaxOutput
        ' has a Case for AC_6A_ only.
        rangeLIACDetails.maxVA = 420
        ' maxVA over maxV gives 420 / 70 = 6 A, which matches the curve's flat value. With the 140
        ' V maxV set below, the same 420 allows only 3 A.
        rangeLIACDetails.maxV = 70
        ' Clone gives this slot its own CurveLimits array. The scratch keeps the original array,
        ' and the AC_6A_V140_ store copies it again.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_6A_) = rangeLIACDetails.Clone


        '140 V range

        rangeLIACDetails.maxVA = 420
        ' Only maxV changes for this range. maxVA is written with the value it already holds.
        rangeLIACDetails.maxV = 140

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_6A_V140_) = rangeLIACDetails.Clone


        'junior injection DC

        rangeLIEETRPDetails.ICC = 6
        ' maxW equals ICC times maxV: 6 × 65 = 390.
        rangeLIEETRPDetails.maxW = 390
        rangeLIEETRPDetails.maxV = 65

        ' struct_LOWICC_OUTPUTDETAILS holds only Doubles, so the stored copy is independent of the
        ' scratch.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.DC_6A_) = rangeLIEETRPDetails.Clone
        '='''''''''''''''''
        'junior AС


        rangeHVACDetails.maxI = New Double() {}
        ' maxI, maxVA, maxtime and recoverytime form parallel tiers 0–2 read by the same index, so
        ' all four must keep the same length. They are re-dimensioned once and then overwritten in
        ' place for 2 kV, 1 kV and 500 V. That is why each slot is stored through Clone.
        rangeHVACDetails.maxVA = New Double() {}
        rangeHVACDetails.maxtime = New Double() {}

        rangeHVACDetails.recoverytime = New Double() {}
        ' ReDim without Preserve replaces each empty array assigned above with a new three-element
        ' array of zeros, indexed 0 to 2.
        ReDim rangeHVACDetails.maxI(2)
        ReDim rangeHVACDetails.maxVA(2)
        ReDim rangeHVACDetails.maxtime(2)
        ReDim rangeHVACDetails.recoverytime(2)


        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ' ReDim allocates nine breakpoints, indexes 0 to 8. Each starts with freq 0, value 0 and
        ' mode 0 until the writes below fill it.
        ReDim rangeHVACDetails.CurveLimits(8)
        ' Example at 35 Hz: slope 1280 / 35 = 36.571, giving 720 + 36.571 × 20 = 1451.4. Below 15
        ' Hz this segment is extrapolated, so 10 Hz gives 720 − 36.571 × 5 = 537.1.
        rangeHVACDetails.CurveLimits(0).freq = 15
        rangeHVACDetails.CurveLimits(0).value = 720
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).value = 2000
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_


        ' From 50 to 60 Hz the value stays at 2000, so any frequency in that band, such as 55 Hz,
        ' returns the peak.
        rangeHVACDetails.CurveLimits(2).value = 2000
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 60 to 100 Hz segment falls 20 over 40 Hz, a slope of −0.5, so 80 Hz returns 2000 −
        ' 0.5 × 20 = 1990.
        rangeHVACDetails.CurveLimits(3).value = 1980
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 100 to 150 Hz segment falls 84 over 50 Hz, a slope of −1.68, so 125 Hz returns 1980
        ' − 1.68 × 25 = 1938.
        rangeHVACDetails.CurveLimits(4).value = 1896
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 1840
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_


        ' The 200 to 300 Hz segment falls 110 over 100 Hz, a slope of −1.1, so 250 Hz returns 1840
        ' − 1.1 × 50 = 1785.
        rangeHVACDetails.CurveLimits(6).value = 1730
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 300 to 400 Hz segment falls 138, a slope of −1.38, so 350 Hz returns 1730 − 1.38 ×
        ' 50 = 1661.
        rangeHVACDetails.CurveLimits(7).value = 1592
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The top point's mode is never read. GetMaxOutput returns 0 above 500 Hz for the
        ' high-voltage ranges.
        rangeHVACDetails.CurveLimits(8).value = 1400
        ' Because point 7 is INTERPOLATE_, the 400 to 500 Hz segment is linear with slope −1.92.
        ' 450 Hz returns 1592 − 1.92 × 50 = 1496.
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        ' Tier 0 allows the most current for the shortest time: maxI 1.25 with maxtime 60, against
        ' maxI 0.5 with maxtime 10800 in tier 2.
        rangeHVACDetails.maxI(0) = 1.25
        rangeHVACDetails.maxI(1) = 1.0#
        rangeHVACDetails.maxI(2) = 0.5#

        ' In each tier of this range maxVA divided by maxI is 2000: 2500 / 1.25, 2000 / 1 and 1000
        ' / 0.5. The same division gives 1000 on AC_1kV_ and 500 on AC_500V_.
        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        ' Tier 2's 10800 s is three hours. Tiers 0 and 1 allow 60 s and 130 s.
        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        ' Tier 2 uses Double.MaxValue. Any code that converts it, for example minutes × 60, gets
        ' positive infinity rather than an exception.
        rangeHVACDetails.recoverytime(0) = 120 'min
        ' Recovery doubles from tier 0 to tier 1, from 120 to 240 minutes, while maxtime rises
        ' from 60 to 130 s.
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue


        ' Clone is required here. The maxI, maxVA, maxtime and recoverytime arrays of the scratch
        ' structure are overwritten in place for AC_1kV_ next, and without a copy the AC_2kV_ slot
        ' would see those values.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_2kV_) = rangeHVACDetails.Clone

        ' A fresh CurveLimits array is allocated for the next range. The array stored for AC_2kV_
        ' is the copy Clone made, so it is not touched.
        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ' Every point from 50 Hz up is half the AC_2kV_ value, for example 2000 / 2 = 1000 and
        ' 1400 / 2 = 700.
        ReDim rangeHVACDetails.CurveLimits(8)
        rangeHVACDetails.CurveLimits(0).freq = 15
        rangeHVACDetails.CurveLimits(0).value = 370
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).value = 1000
        ' The 15 to 50 Hz segment rises 630 over 35 Hz, a slope of 18, so 30 Hz returns 370 + 18 ×
        ' 15 = 640.
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails.CurveLimits(2).value = 1000
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(3).value = 990
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(4).value = 948
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 920
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails.CurveLimits(6).value = 865
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(7).value = 796
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(8).value = 700
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        ' maxI doubles from AC_2kV_ tier by tier (1.25 → 2.5, 1 → 2, 0.5 → 1), while maxVA stays
        ' the same.
        rangeHVACDetails.maxI(0) = 2.5
        rangeHVACDetails.maxI(1) = 2.0#
        rangeHVACDetails.maxI(2) = 1.0#

        ' These tiers repeat the AC_2kV_ values that the scratch arrays already hold. AC_1kV_
        ' therefore differs from AC_2kV_ only in its curve and its maxI.
        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        rangeHVACDetails.recoverytime(0) = 120 'min
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue

        ' This Clone copies the tier arrays again, so the AC_500V_ writes that follow leave this
        ' slot untouched.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_1kV_) = rangeHVACDetails.Clone

        ' Points from 50 Hz up are about half of AC_1kV_, for example 1000 / 2 = 500 and 700 / 2 =
        ' 350.
        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails.CurveLimits(8)
        rangeHVACDetails.CurveLimits(0).freq = 15
        ' The 15 to 50 Hz segment rises 315 over 35 Hz, a slope of 9, so 30 Hz returns 185 + 9 ×
        ' 15 = 320.
        rangeHVACDetails.CurveLimits(0).value = 185
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).value = 500
        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails.CurveLimits(2).value = 500
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(3).value = 495
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(4).value = 474
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 460
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails.CurveLimits(6).value = 432
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(7).value = 398
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(8).value = 350
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        ' maxI doubles again from AC_1kV_ (2.5 → 5, 2 → 4, 1 → 2). maxVA, maxtime and recoverytime
        ' keep the values shared by all three high-voltage ranges.
        rangeHVACDetails.maxI(0) = 5
        rangeHVACDetails.maxI(1) = 4.0#
        rangeHVACDetails.maxI(2) = 2.0#

        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        rangeHVACDetails.recoverytime(0) = 120 'min
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue

        ' After this store the scratch arrays still hold the AC_500V_ values. Nothing later in
        ' this sub reads rangeHVACDetails.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_500V_) = rangeHVACDetails.Clone

        ' struct_LOWVAC_OUTPUTDETAILS carries only a curve and maxVA. The 70 V curve stored next
        ' is this one halved point for point.
        Dim rangeHVACDetails140V As struct_LOWVAC_OUTPUTDETAILS
        rangeHVACDetails140V.CurveLimits = New struct_CURVE_LIMITS() {}

        ReDim rangeHVACDetails140V.CurveLimits(2)
        ' The 15 to 40 Hz segment rises 84 over 25 Hz, a slope of 3.36, so 25 Hz returns 56 + 3.36
        ' × 10 = 89.6.
        rangeHVACDetails140V.CurveLimits(0).freq = 15
        rangeHVACDetails140V.CurveLimits(0).value = 56
        rangeHVACDetails140V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(1).freq = 40
        rangeHVACDetails140V.CurveLimits(1).value = 140
        rangeHVACDetails140V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 40 Hz up the curve is flat at 140, the full range voltage, as far as 500 Hz.
        rangeHVACDetails140V.CurveLimits(2).freq = 500
        rangeHVACDetails140V.CurveLimits(2).value = 140
        rangeHVACDetails140V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' At the full 140 V, maxVA gives 420 / 140 = 3, the same current the AC_6A_V140_ entry
        ' allows.
        rangeHVACDetails140V.maxVA = 420

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_140V_) = rangeHVACDetails140V.Clone

        ' A new array is allocated before the 70 V points are written. Clone has already given the
        ' AC_140V_ slot its own copy, so both slots stay independent either way.
        rangeHVACDetails140V.CurveLimits = New struct_CURVE_LIMITS() {}

        ReDim rangeHVACDetails140V.CurveLimits(2)
        rangeHVACDetails140V.CurveLimits(0).freq = 15
        rangeHVACDetails140V.CurveLimits(0).value = 28
        rangeHVACDetails140V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(1).freq = 40
        rangeHVACDetails140V.CurveLimits(1).value = 70
        rangeHVACDetails140V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(2).freq = 500
        rangeHVACDetails140V.CurveLimits(2).value = 70
        rangeHVACDetails140V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' At 70 V the same 420 VA allows 420 / 70 = 6, which matches the AC_6A_ entry.
        rangeHVACDetails140V.maxVA = 420

        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.AC_70V_) = rangeHVACDetails140V.Clone

        '--



        rangeBuxDetails230V.CurveLimits = New struct_CURVE_LIMITS() {}

        ' EXT curve values are the 230 V AC_800A_ curve times 3.75 at the same breakpoints and
        ' modes, for example 800 × 3.75 = 3000. A change to the 800 A breakpoints needs the same
        ' change here. The local names rangeBuxDetails110V and rangeBuxDetails230V are only reused
        ' scratch: the slot written decides the range, and both feed this 230 V table.
        ReDim rangeBuxDetails230V.CurveLimits(12)

        ' The 15 Hz and 19.9 Hz points both hold 1500, so the curve is flat below 20 Hz and any
        ' lower frequency also returns 1500.
        rangeBuxDetails230V.CurveLimits(0).freq = 15#
        rangeBuxDetails230V.CurveLimits(0).value = 1500
        rangeBuxDetails230V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(1).freq = 19.9
        rangeBuxDetails230V.CurveLimits(1).value = 1500
        rangeBuxDetails230V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 19.9 to 20 Hz step climbs 750 over 0.1 Hz, a slope of 7500, so 19.95 Hz returns 1500
        ' + 7500 × 0.05 = 1875.
        rangeBuxDetails230V.CurveLimits(2).freq = 20#
        rangeBuxDetails230V.CurveLimits(2).value = 2250
        rangeBuxDetails230V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(3).freq = 50#
        rangeBuxDetails230V.CurveLimits(3).value = 3000
        rangeBuxDetails230V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeBuxDetails230V.CurveLimits(4).freq = 60#
        rangeBuxDetails230V.CurveLimits(4).value = 3000
        rangeBuxDetails230V.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(5).freq = 100.0#
        rangeBuxDetails230V.CurveLimits(5).value = 2700
        rangeBuxDetails230V.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' As in the 800 A curve, LIMIT_ on the 125 Hz point makes 125 to 150 Hz return the 150 Hz
        ' value, 1875. Exactly 125 Hz still returns 2250.
        rangeBuxDetails230V.CurveLimits(6).freq = 125.0#
        rangeBuxDetails230V.CurveLimits(6).value = 2250
        rangeBuxDetails230V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(7).freq = 150.0#
        rangeBuxDetails230V.CurveLimits(7).value = 1875
        rangeBuxDetails230V.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 210 Hz up each point is LIMIT_. 210–250 Hz returns 1275, 250–300 Hz returns 1050,
        ' 300–400 Hz returns 750 and 400–500 Hz returns 375.
        rangeBuxDetails230V.CurveLimits(8).freq = 210
        rangeBuxDetails230V.CurveLimits(8).value = 1500
        rangeBuxDetails230V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(9).freq = 250
        rangeBuxDetails230V.CurveLimits(9).value = 1275
        rangeBuxDetails230V.CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(10).freq = 300
        rangeBuxDetails230V.CurveLimits(10).value = 1050
        rangeBuxDetails230V.CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(11).freq = 400
        rangeBuxDetails230V.CurveLimits(11).value = 750
        rangeBuxDetails230V.CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(12).freq = 500
        rangeBuxDetails230V.CurveLimits(12).value = 375
        rangeBuxDetails230V.CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_


        ' The slot receives Clone's copy of the 13 points. The later 5000 A block gives this
        ' scratch a fresh array before writing, so the stored copy is never touched.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.EXT_3000A_) = rangeBuxDetails230V.Clone



        ' Values are the AC_800A_ curve times 2.5, for example 800 × 2.5 = 2000. They are stored
        ' under EXT_2000A_.
        rangeBuxDetails110V.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeBuxDetails110V.CurveLimits(12)

        rangeBuxDetails110V.CurveLimits(0).freq = 15#
        ' The scratch named for 110 V is filled with 230 V values here: 400 × 2.5 = 1000 at 15 Hz.
        rangeBuxDetails110V.CurveLimits(0).value = 1000
        rangeBuxDetails110V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(1).freq = 19.9
        rangeBuxDetails110V.CurveLimits(1).value = 1000
        rangeBuxDetails110V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' 20 Hz gives 600 × 2.5 = 1500, so the 19.9 to 20 Hz step climbs 500.
        rangeBuxDetails110V.CurveLimits(2).freq = 20#
        rangeBuxDetails110V.CurveLimits(2).value = 1500
        rangeBuxDetails110V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(3).freq = 50#
        rangeBuxDetails110V.CurveLimits(3).value = 2000
        rangeBuxDetails110V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeBuxDetails110V.CurveLimits(4).freq = 60#
        rangeBuxDetails110V.CurveLimits(4).value = 2000
        rangeBuxDetails110V.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(5).freq = 100.0#
        rangeBuxDetails110V.CurveLimits(5).value = 1800
        rangeBuxDetails110V.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' LIMIT_ here returns the 150 Hz value, 1250, across 125–150 Hz.
        rangeBuxDetails110V.CurveLimits(6).freq = 125.0#
        rangeBuxDetails110V.CurveLimits(6).value = 1500
        rangeBuxDetails110V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(7).freq = 150.0#
        rangeBuxDetails110V.CurveLimits(7).value = 1250
        rangeBuxDetails110V.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Above 210 Hz the steps return 850, 700, 500 and 250 in turn, each being the upper
        ' point's value.
        rangeBuxDetails110V.CurveLimits(8).freq = 210
        rangeBuxDetails110V.CurveLimits(8).value = 1000
        rangeBuxDetails110V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(9).freq = 250
        rangeBuxDetails110V.CurveLimits(9).value = 850
        rangeBuxDetails110V.CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(10).freq = 300
        rangeBuxDetails110V.CurveLimits(10).value = 700
        rangeBuxDetails110V.CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(11).freq = 400
        rangeBuxDetails110V.CurveLimits(11).value = 500
        rangeBuxDetails110V.CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(12).freq = 500
        rangeBuxDetails110V.CurveLimits(12).value = 250
        rangeBuxDetails110V.CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_


        ' The 2000 A slot now holds 13 points, with the same count and breakpoints as EXT_3000A_.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.EXT_2000A_) = rangeBuxDetails110V.Clone


        'ðó÷íîé BUX 5000A

        rangeBuxDetails230V.CurveLimits = New struct_CURVE_LIMITS() {}
        ' Values are the AC_800A_ curve times 6.25, for example 800 × 6.25 = 5000. EXT_5000A_2 and
        ' EXT_5000A_4 in GetMaxOutput also read this slot.
        ReDim rangeBuxDetails230V.CurveLimits(12)

        ' The 15 to 19.9 Hz segment is flat at 2500, so frequencies below 15 Hz also return 2500.
        rangeBuxDetails230V.CurveLimits(0).freq = 15#
        rangeBuxDetails230V.CurveLimits(0).value = 2500
        rangeBuxDetails230V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(1).freq = 19.9
        rangeBuxDetails230V.CurveLimits(1).value = 2500
        rangeBuxDetails230V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(2).freq = 20#
        rangeBuxDetails230V.CurveLimits(2).value = 3750
        rangeBuxDetails230V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 20 to 50 Hz segment rises 1250 over 30 Hz, a slope of 41.67, which gives 4375 at 35
        ' Hz. GetMaxOutput scales that value for the _2 and _4 variants.
        rangeBuxDetails230V.CurveLimits(3).freq = 50#
        rangeBuxDetails230V.CurveLimits(3).value = 5000
        rangeBuxDetails230V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeBuxDetails230V.CurveLimits(4).freq = 60#
        rangeBuxDetails230V.CurveLimits(4).value = 5000
        rangeBuxDetails230V.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(5).freq = 100.0#
        rangeBuxDetails230V.CurveLimits(5).value = 4500
        rangeBuxDetails230V.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' LIMIT_ here makes 125–150 Hz return 3125 for EXT_5000A_, and k times 3125 for the scaled
        ' variants, such as 1562.5 for EXT_5000A_2.
        rangeBuxDetails230V.CurveLimits(6).freq = 125.0#
        rangeBuxDetails230V.CurveLimits(6).value = 3750
        rangeBuxDetails230V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(7).freq = 150.0#
        rangeBuxDetails230V.CurveLimits(7).value = 3125
        rangeBuxDetails230V.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 210 Hz up the steps return 2125, 1750, 1250 and 625.
        rangeBuxDetails230V.CurveLimits(8).freq = 210
        rangeBuxDetails230V.CurveLimits(8).value = 2500
        rangeBuxDetails230V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(9).freq = 250
        rangeBuxDetails230V.CurveLimits(9).value = 2125
        rangeBuxDetails230V.CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(10).freq = 300
        rangeBuxDetails230V.CurveLimits(10).value = 1750
        rangeBuxDetails230V.CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(11).freq = 400
        rangeBuxDetails230V.CurveLimits(11).value = 1250
        rangeBuxDetails230V.CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(12).freq = 500
        rangeBuxDetails230V.CurveLimits(12).value = 625
        rangeBuxDetails230V.CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_


        ' EXT_5000A_2 and EXT_5000A_4 have no slots of their own, so every amplitude lookup for
        ' them reads this array.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.EXT_5000A_) = rangeBuxDetails230V.Clone

        'ðó÷íîé BUX 7000A

        rangeBuxDetails110V.CurveLimits = New struct_CURVE_LIMITS() {}
        ' Values are the AC_800A_ curve times 8.75, for example 800 × 8.75 = 7000.
        ReDim rangeBuxDetails110V.CurveLimits(12)

        ' The 15 to 19.9 Hz segment is flat at 3500, from 400 × 8.75.
        rangeBuxDetails110V.CurveLimits(0).freq = 15#
        rangeBuxDetails110V.CurveLimits(0).value = 3500
        rangeBuxDetails110V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(1).freq = 19.9
        rangeBuxDetails110V.CurveLimits(1).value = 3500
        rangeBuxDetails110V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(2).freq = 20#
        rangeBuxDetails110V.CurveLimits(2).value = 5250
        rangeBuxDetails110V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(3).freq = 50#
        rangeBuxDetails110V.CurveLimits(3).value = 7000
        rangeBuxDetails110V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeBuxDetails110V.CurveLimits(4).freq = 60#
        rangeBuxDetails110V.CurveLimits(4).value = 7000
        rangeBuxDetails110V.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(5).freq = 100.0#
        rangeBuxDetails110V.CurveLimits(5).value = 6300
        rangeBuxDetails110V.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' LIMIT_ at 125 Hz makes 125–150 Hz return 4375.
        rangeBuxDetails110V.CurveLimits(6).freq = 125.0#
        rangeBuxDetails110V.CurveLimits(6).value = 5250
        rangeBuxDetails110V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        ' The 150 to 210 Hz segment is linear from 4375 down to 3500, a slope of −14.583, so 175
        ' Hz returns about 4010.4.
        rangeBuxDetails110V.CurveLimits(7).freq = 150.0#
        rangeBuxDetails110V.CurveLimits(7).value = 4375
        rangeBuxDetails110V.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(8).freq = 210
        rangeBuxDetails110V.CurveLimits(8).value = 3500
        rangeBuxDetails110V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(9).freq = 250
        rangeBuxDetails110V.CurveLimits(9).value = 2975
        rangeBuxDetails110V.CurveLimits(9).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(10).freq = 300
        rangeBuxDetails110V.CurveLimits(10).value = 2450
        rangeBuxDetails110V.CurveLimits(10).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(11).freq = 400
        rangeBuxDetails110V.CurveLimits(11).value = 1750
        rangeBuxDetails110V.CurveLimits(11).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(12).freq = 500
        rangeBuxDetails110V.CurveLimits(12).value = 875
        rangeBuxDetails110V.CurveLimits(12).mode = enumLIMITS_MODE.LIMIT_

        ' EXT_7000A_ is the last of the four EXT curves in this table. All four hold 13
        ' breakpoints at the same frequencies.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.EXT_7000A_) = rangeBuxDetails110V.Clone


        ' Single-tier arrays, still re-dimensioned because Clone copies all four and would fail on
        ' an unset array. The curve rises linearly from 15 to 40 Hz, with slope 300 per Hz, so 25
        ' Hz gives 7500. It stays flat at 12000 from 40 to 400 Hz. Because the 400 Hz point is
        ' LIMIT_, 400–500 Hz returns 6000 throughout.
        ReDim rangeHVACDetails12kVClass.maxI(0)
        ReDim rangeHVACDetails12kVClass.maxVA(0)
        ReDim rangeHVACDetails12kVClass.maxtime(0)
        ReDim rangeHVACDetails12kVClass.recoverytime(0)
        rangeHVACDetails12kVClass.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails12kVClass.CurveLimits(3)
        ' Below 15 Hz the rising segment is extrapolated, so 12 Hz returns 4500 − 300 × 3 = 3600.
        rangeHVACDetails12kVClass.CurveLimits(0).freq = 15
        rangeHVACDetails12kVClass.CurveLimits(0).value = 4500
        rangeHVACDetails12kVClass.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails12kVClass.CurveLimits(1).freq = 40#
        rangeHVACDetails12kVClass.CurveLimits(1).value = 12000
        rangeHVACDetails12kVClass.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails12kVClass.CurveLimits(2).freq = 400#
        rangeHVACDetails12kVClass.CurveLimits(2).value = 12000
        rangeHVACDetails12kVClass.CurveLimits(2).mode = enumLIMITS_MODE.LIMIT_

        rangeHVACDetails12kVClass.CurveLimits(3).freq = 500#
        rangeHVACDetails12kVClass.CurveLimits(3).value = 6000
        ' The 500 Hz point's mode is never read. Above 500 Hz GetMaxOutput returns 0.
        rangeHVACDetails12kVClass.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        ' maxVA over maxI gives 1200 / 0.3 = 4000.
        rangeHVACDetails12kVClass.maxI(0) = 0.3
        rangeHVACDetails12kVClass.maxVA(0) = 1200
        rangeHVACDetails12kVClass.maxtime(0) = 10800

        ' As in the longest high-voltage tier, the single tier whose maxtime is 10800 gets
        ' Double.MaxValue as its recovery time.
        rangeHVACDetails12kVClass.recoverytime(0) = Double.MaxValue

        ' This is the last store of the sub. Every slot written here holds its own arrays,
        ' independent of the locals, which go out of scope on return.
        OutputRangeDetails230V(CommonEnums.RANGE_OUTPUTS.TD_12KV_) = rangeHVACDetails12kVClass.Clone
    End Sub

    ''' <summary>
    ''' is220VOutput becomes True only when isEKAM is set and moduleId is one of the six
    ''' manual-measure modules. The non-short-circuit And/Or evaluate every comparison, which costs
    ''' nothing here because none has side effects.
    ''' </summary>
    Function GetMaxOutput(ByVal output As CommonEnums.RANGE_OUTPUTS, ByVal freq As Double, ByVal moduleId As structures.MODULE_ID, ByVal isEKAM As Boolean) As Double
        ' When isEKAM is False the And yields False whatever moduleId holds. The six comparisons
        ' matter only when isEKAM is True.
        If (isEKAM And (moduleId = structures.MODULE_ID.MANUAL_MEASURE Or moduleId = structures.MODULE_ID.CB_MANUAL_MEASURE Or moduleId = structures.MODULE_ID.CT_MANUAL_MEASURE _
                   Or moduleId = structures.MODULE_ID.GG_MANUAL_MEASURE Or moduleId = structures.MODULE_ID.PT_MANUAL_MEASURE Or moduleId = structures.MODULE_ID.VT_MANUAL_MEASURE)) Then
            ' Example: isEKAM True with moduleId CT_MANUAL_MEASURE and output TD_12KV_ returns 220
            ' at any frequency. The same call with isEKAM False reads the 12 kV curve and gives
            ' 7500 at 25 Hz.
            Return GetMaxOutput(output, freq, True)
        Else
            ' Passing False here has the same effect as omitting the optional argument.
            Return GetMaxOutput(output, freq, False)
        End If
    End Function

    ''' <summary>
    ''' Picks the 110 V or 230 V table from DIAG_V_Voltage on every call, so a change takes effect
    ''' on the next lookup without re-initialising. A reading of exactly 220 uses the 230 V table.
    ''' Only the outputs listed in the Select are answered. Any other output, including AC_500A_ to
    ''' AC_100A_ and AC_6A_V140_, returns 0.
    ''' </summary>
    Function GetMaxOutput(ByVal output As CommonEnums.RANGE_OUTPUTS, ByVal freq As Double, Optional ByVal is220VOutput As Boolean = False) As Double
        Dim outputdetails() As Object
        ' The threshold is strict: a reading of exactly 220 selects the 230 V table.
        If g_EnvironmentPref.DIAG_V_Voltage < 220 Then
            ' Array Clone is shallow. It copies the slot references, while each boxed structure
            ' and its CurveLimits array stay shared with the module table, so the Cases below read
            ' the stored curves in place and write nothing back.
            outputdetails = OutputRangeDetails110V.Clone
        Else
            outputdetails = OutputRangeDetails230V.Clone
        End If


        Dim rangeHIACDetails As struct_HIGHIAC_OUTPUTDETAILS
        Dim rangeHVACDetails As struct_HIGHVAC_OUTPUTDETAILS
        Dim rangeHVAC12kVDetails As struct_HIGHVAC12KV_OUTPUTDETAILS

        ' Each Case converts its Object slot into the local whose type matches the structure
        ' stored there. If a slot held another structure type, that conversion would throw
        ' InvalidCastException.
        Dim rangeLVACDetails As struct_LOWVAC_OUTPUTDETAILS

        Dim rangeLIACDetails As struct_LOWIAC_OUTPUTDETAILS
        Dim rangeBuxDetails As struct_BUX_OUTPUTDETAILS

        ' curveslope is shared by every Case, and each Case writes it just before using it, so no
        ' value carries over from one Case to another.
        Dim curveslope As Double


        ''''HIAC 800
        Select Case output
            ' DC ranges return fixed currents here and never read the table, so changing ICC in
            ' the Initialize subs does not change these results.
            Case CommonEnums.RANGE_OUTPUTS.DC_6A_
                Return 6
            Case CommonEnums.RANGE_OUTPUTS.DC_400A_
                ' The DC results ignore freq and come out the same whichever mains table was
                ' chosen above.
                Return 400

            Case CommonEnums.RANGE_OUTPUTS.DC_300A_
                Return 300
            Case CommonEnums.RANGE_OUTPUTS.DC_200A_
                Return 200
            Case CommonEnums.RANGE_OUTPUTS.DC_100A_
                Return 100
            ' The same lookup is repeated in each Case that follows. Only the curve read differs.
            Case CommonEnums.RANGE_OUTPUTS.AC_800A_
                ' On 110 V mains this slot holds the 9-point curve, so 35 Hz falls on the flat
                ' 20–140 Hz segment and returns 550 rather than 700.
                rangeHIACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_800A_)
                ' The loop starts at 1 because each step reads point i-1. A frequency below the
                ' first breakpoint matches i = 1, so the first segment is extrapolated backwards.
                ' A frequency above the last breakpoint matches nothing, and the function falls
                ' out of the Select and returns 0, the Double default. Example on 230 V at 35 Hz:
                ' segment 20–50 Hz, 600→800, slope 6.667 per Hz, 600 + 6.667 × 15 = 700.
                For i As Integer = 1 To rangeHIACDetails.CurveLimits.Length - 1
                    ' At a breakpoint exactly, the <= test stops at that point, so the segment
                    ' ending there is used. On 230 V, 500 Hz takes the 400–500 Hz LIMIT_ segment
                    ' and returns 100.
                    If freq <= rangeHIACDetails.CurveLimits(i).freq Then

                        ' A mode other than INTERPOLATE_ or LIMIT_ matches neither Case. The loop
                        ' then moves to the next point, whose frequency is also at or above the
                        ' input, and applies that point's mode to the next segment.
                        Select Case rangeHIACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                ' Adjacent breakpoints need different frequencies. With equal
                                ' frequencies this Double division is by zero and yields Infinity
                                ' or NaN rather than an exception, and that value would be
                                ' returned as a limit. The same holds in every lookup in this
                                ' module.
                                curveslope = (rangeHIACDetails.CurveLimits(i).value - rangeHIACDetails.CurveLimits(i - 1).value) / (rangeHIACDetails.CurveLimits(i).freq - rangeHIACDetails.CurveLimits(i - 1).freq)
                                ' The result is point i−1's value plus the slope times the
                                ' distance from point i−1. At the lower breakpoint itself, the
                                ' result is exactly that point's value.
                                Return rangeHIACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeHIACDetails.CurveLimits(i - 1).freq)
                            Case enumLIMITS_MODE.LIMIT_
                                ' LIMIT_ returns the upper point's value without using freq, so
                                ' the whole segment is flat at that value.
                                Return rangeHIACDetails.CurveLimits(i).value
                        End Select


                    End If
                Next

            ' Example on either table at 55 Hz: the 50–60 Hz segment holds 2000 at both ends, so
            ' the result is 2000.
            Case CommonEnums.RANGE_OUTPUTS.AC_2kV_
                rangeHVACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_2kV_)
                ' Every high-voltage curve ends at 500 Hz. Above that the loop finds no point, the
                ' Case ends, and the function returns 0.
                For i As Integer = 1 To rangeHVACDetails.CurveLimits.Length - 1
                    If freq <= rangeHVACDetails.CurveLimits(i).freq Then
                        Select Case rangeHVACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeHVACDetails.CurveLimits(i).value - rangeHVACDetails.CurveLimits(i - 1).value) / (rangeHVACDetails.CurveLimits(i).freq - rangeHVACDetails.CurveLimits(i - 1).freq)
                                Return rangeHVACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeHVACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeHVACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next

            Case CommonEnums.RANGE_OUTPUTS.AC_1kV_
                ' Example at 250 Hz: the 200–300 Hz segment runs 920 → 865, a slope of −0.55,
                ' giving 920 − 0.55 × 50 = 892.5.
                rangeHVACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_1kV_)
                For i As Integer = 1 To rangeHVACDetails.CurveLimits.Length - 1
                    If freq <= rangeHVACDetails.CurveLimits(i).freq Then
                        Select Case rangeHVACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeHVACDetails.CurveLimits(i).value - rangeHVACDetails.CurveLimits(i - 1).value) / (rangeHVACDetails.CurveLimits(i).freq - rangeHVACDetails.CurveLimits(i - 1).freq)
                                Return rangeHVACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeHVACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeHVACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            Case CommonEnums.RANGE_OUTPUTS.AC_500V_
                ' Example at 75 Hz: the 60–100 Hz segment runs 500 → 495, a slope of −0.125,
                ' giving 500 − 0.125 × 15 = 498.125.
                rangeHVACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_500V_)
                For i As Integer = 1 To rangeHVACDetails.CurveLimits.Length - 1
                    If freq <= rangeHVACDetails.CurveLimits(i).freq Then
                        Select Case rangeHVACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeHVACDetails.CurveLimits(i).value - rangeHVACDetails.CurveLimits(i - 1).value) / (rangeHVACDetails.CurveLimits(i).freq - rangeHVACDetails.CurveLimits(i - 1).freq)
                                Return rangeHVACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeHVACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeHVACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next

            Case CommonEnums.RANGE_OUTPUTS.AC_140V_
                ' Example at 30 Hz: the 15–40 Hz slope is 3.36, giving 56 + 3.36 × 15 = 106.4. At
                ' 10 Hz the extrapolation gives 56 − 3.36 × 5 = 39.2.
                rangeLVACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_140V_)
                For i As Integer = 1 To rangeLVACDetails.CurveLimits.Length - 1
                    If freq <= rangeLVACDetails.CurveLimits(i).freq Then
                        Select Case rangeLVACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeLVACDetails.CurveLimits(i).value - rangeLVACDetails.CurveLimits(i - 1).value) / (rangeLVACDetails.CurveLimits(i).freq - rangeLVACDetails.CurveLimits(i - 1).freq)
                                Return rangeLVACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeLVACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeLVACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            Case CommonEnums.RANGE_OUTPUTS.AC_70V_
                ' Example at 30 Hz: the slope is 42 / 25 = 1.68, giving 28 + 1.68 × 15 = 53.2,
                ' which is half the AC_140V_ result.
                rangeLVACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_70V_)
                For i As Integer = 1 To rangeLVACDetails.CurveLimits.Length - 1
                    If freq <= rangeLVACDetails.CurveLimits(i).freq Then
                        Select Case rangeLVACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeLVACDetails.CurveLimits(i).value - rangeLVACDetails.CurveLimits(i - 1).value) / (rangeLVACDetails.CurveLimits(i).freq - rangeLVACDetails.CurveLimits(i - 1).freq)
                                Return rangeLVACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeLVACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeLVACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next

            Case CommonEnums.RANGE_OUTPUTS.AC_6A_
                ' Example at 20 Hz: 2.4 + 0.144 × 5 = 3.12. From 40 Hz up to 500 Hz the result is
                ' the full 6.
                rangeLIACDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.AC_6A_)
                For i As Integer = 1 To rangeLIACDetails.CurveLimits.Length - 1
                    If freq <= rangeLIACDetails.CurveLimits(i).freq Then
                        Select Case rangeLIACDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeLIACDetails.CurveLimits(i).value - rangeLIACDetails.CurveLimits(i - 1).value) / (rangeLIACDetails.CurveLimits(i).freq - rangeLIACDetails.CurveLimits(i - 1).freq)
                                Return rangeLIACDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeLIACDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeLIACDetails.CurveLimits(i).value

                        End Select
                    End If
                Next

            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                ' Example at 130 Hz: on 230 V the 125 Hz point is LIMIT_, so 1875 is returned. On
                ' 110 V the 20–140 Hz segment is flat, so 2062.5 is returned.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_3000A_)
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeBuxDetails.CurveLimits(i).value - rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_

                ' Example on 230 V at 80 Hz: the 60–100 Hz segment runs 2000 → 1800, a slope of
                ' −5, giving 2000 − 5 × 20 = 1900.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_2000A_)
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeBuxDetails.CurveLimits(i).value - rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_

                ' Example at 260 Hz: on 230 V the 250 Hz point is LIMIT_, and on 110 V the 240 Hz
                ' point is. Both tables return 1750, the 300 Hz value.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_5000A_)
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeBuxDetails.CurveLimits(i).value - rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            ' No table slot exists for EXT_5000A_2. It reads the EXT_5000A_ curve and scales every
            ' value, and so the slope, by k. Example on 230 V at 35 Hz: the 5000 A curve gives
            ' 4375, and 0.5 × 4375 = 2187.5.
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2

                ' This reads the EXT_5000A_ slot, so any change to the 5000 A curve also changes
                ' this result.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_5000A_)
                ' k multiplies both ends of the segment, so the returned line is the full curve
                ' scaled by k.
                Dim k As Double = 0.5
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (k * rangeBuxDetails.CurveLimits(i).value - k * rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return k * rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                ' On LIMIT_ segments only the upper value is scaled. On either
                                ' table, 260 Hz gives 0.5 × 1750 = 875.
                                Return k * rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            ' Same as EXT_5000A_2 with k = 0.25. Example on 230 V at 35 Hz: 0.25 × 4375 = 1093.75.
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4

                ' This reads the same EXT_5000A_ slot. Above 500 Hz it falls through and returns
                ' 0, as the unscaled curve does.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_5000A_)
                ' k is declared inside this Case block, which is its own scope, so it does not
                ' clash with the k in the EXT_5000A_2 Case.
                Dim k As Double = 0.25
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (k * rangeBuxDetails.CurveLimits(i).value - k * rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return k * rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return k * rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next


            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_

                ' Example on 230 V at 175 Hz: the 150–210 Hz segment runs 4375 → 3500, a slope of
                ' −14.583, giving 4375 − 14.583 × 25 ≈ 4010.4.
                rangeBuxDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.EXT_7000A_)
                For i As Integer = 1 To rangeBuxDetails.CurveLimits.Length - 1
                    If freq <= rangeBuxDetails.CurveLimits(i).freq Then
                        Select Case rangeBuxDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeBuxDetails.CurveLimits(i).value - rangeBuxDetails.CurveLimits(i - 1).value) / (rangeBuxDetails.CurveLimits(i).freq - rangeBuxDetails.CurveLimits(i - 1).freq)
                                Return rangeBuxDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeBuxDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeBuxDetails.CurveLimits(i).value

                        End Select
                    End If
                Next
            Case CommonEnums.RANGE_OUTPUTS.TD_12KV_

                ' When is220VOutput is set, this returns 220 for any frequency before the curve is
                ' read. No other output looks at the flag.
                If (is220VOutput) Then Return 220
                ' Example at 12 Hz: the first segment is extrapolated with slope 300, giving 4500
                ' − 300 × 3 = 3600.
                rangeHVAC12kVDetails = outputdetails(CommonEnums.RANGE_OUTPUTS.TD_12KV_)
                For i As Integer = 1 To rangeHVAC12kVDetails.CurveLimits.Length - 1
                    If freq <= rangeHVAC12kVDetails.CurveLimits(i).freq Then
                        Select Case rangeHVAC12kVDetails.CurveLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeHVAC12kVDetails.CurveLimits(i).value - rangeHVAC12kVDetails.CurveLimits(i - 1).value) / (rangeHVAC12kVDetails.CurveLimits(i).freq - rangeHVAC12kVDetails.CurveLimits(i - 1).freq)
                                Return rangeHVAC12kVDetails.CurveLimits(i - 1).value + curveslope * (freq - rangeHVAC12kVDetails.CurveLimits(i - 1).freq)

                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeHVAC12kVDetails.CurveLimits(i).value

                        End Select
                    End If
                Next


        End Select

    End Function



    ''' <summary>
    ''' Same slot layout as the 230 V table. The curves differ: the 800 A curve has 9 points with a
    ''' 550 plateau from 20 to 140 Hz, and the EXT curves are scaled from that curve.
    ''' </summary>
    Public Sub InitializeOutputRangeDetails110V()


        ' Follows the same scratch pattern as the 230 V sub, but every store goes to
        ' OutputRangeDetails110V. Neither sub reads the other's table, so they can run in either
        ' order.
        Dim rangeBuxDetails110V As struct_BUX_OUTPUTDETAILS
        Dim rangeBuxDetails230V As struct_BUX_OUTPUTDETAILS

        Dim rangeHIACDetails As struct_HIGHIAC_OUTPUTDETAILS
        Dim rangeHVACDetails As struct_HIGHVAC_OUTPUTDETAILS
        Dim rangeHVACDetails12kVClass As struct_HIGHVAC12KV_OUTPUTDETAILS

        Dim rangeIEETRPDetails As struct_HIGHICC_OUTPUTDETAILS
        Dim rangeLIACDetails As struct_LOWIAC_OUTPUTDETAILS
        Dim rangeLVACDetails As struct_LOWVAC_OUTPUTDETAILS

        Dim rangeLIEETRPDetails As struct_LOWICC_OUTPUTDETAILS

        Dim rangeExtPLIACDetails As struct_HIGHIAC_OUTPUTDETAILS

        '110V

        rangeHIACDetails.CurveLimits = New struct_CURVE_LIMITS() {}

        'junior injection test set

        ReDim rangeHIACDetails.CurveLimits(8)
        ' Below 20 Hz this 110 V curve is flat at 400, as on 230 V. The two curves first differ at
        ' 20 Hz, with 550 here against 600.
        rangeHIACDetails.CurveLimits(0).freq = 15#
        rangeHIACDetails.CurveLimits(0).value = 400
        rangeHIACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHIACDetails.CurveLimits(1).freq = 19.9
        rangeHIACDetails.CurveLimits(1).value = 400
        rangeHIACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 19.9 to 20 Hz step climbs 150 over 0.1 Hz, a slope of 1500, so 19.95 Hz returns 475.
        rangeHIACDetails.CurveLimits(2).freq = 20#
        rangeHIACDetails.CurveLimits(2).value = 550
        rangeHIACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 20 to 140 Hz the value is flat at 550. From 140 to 210 Hz it falls linearly to 400,
        ' so 175 Hz gives 550 − 2.143 × 35 = 475. The LIMIT_ points after that give 350 for
        ' 210–240 Hz, 280 for 240–300 Hz, 200 for 300–400 Hz and 100 for 400–500 Hz.
        rangeHIACDetails.CurveLimits(3).freq = 140#
        rangeHIACDetails.CurveLimits(3).value = 550
        rangeHIACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From this point on every mode is LIMIT_, so each higher segment returns its upper value.
        rangeHIACDetails.CurveLimits(4).freq = 210
        rangeHIACDetails.CurveLimits(4).value = 400
        rangeHIACDetails.CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_

        ' This step sits at 240 Hz where the 230 V curve uses 250 Hz, so 245 Hz returns 280 here
        ' and 340 on 230 V.
        rangeHIACDetails.CurveLimits(5).freq = 240
        rangeHIACDetails.CurveLimits(5).value = 350
        rangeHIACDetails.CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(6).freq = 300
        rangeHIACDetails.CurveLimits(6).value = 280
        rangeHIACDetails.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(7).freq = 400
        rangeHIACDetails.CurveLimits(7).value = 200
        rangeHIACDetails.CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_

        rangeHIACDetails.CurveLimits(8).freq = 500
        rangeHIACDetails.CurveLimits(8).value = 100
        rangeHIACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        ' maxVA, maxtime and the duty times of all five AC ranges repeat the 230 V values. Only
        ' the shared curve differs between the two tables.
        rangeHIACDetails.maxVA = 4800
        rangeHIACDetails.maxtime = 25
        rangeHIACDetails.dutyON = 5  'sec
        rangeHIACDetails.dutyOFF = 55 'sec

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_800A_) = rangeHIACDetails.Clone

        rangeHIACDetails.maxVA = 3780
        rangeHIACDetails.maxtime = 200
        rangeHIACDetails.dutyON = 5  'sec
        rangeHIACDetails.dutyOFF = 25 'sec

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_500A_) = rangeHIACDetails.Clone

        rangeHIACDetails.maxVA = 2560
        rangeHIACDetails.maxtime = 500
        rangeHIACDetails.dutyON = 5  'sec
        rangeHIACDetails.dutyOFF = 5 'sec

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_300A_) = rangeHIACDetails.Clone

        rangeHIACDetails.maxVA = 1940
        rangeHIACDetails.maxtime = 900
        rangeHIACDetails.dutyON = 10  'sec
        rangeHIACDetails.dutyOFF = 5 'sec

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_200A_) = rangeHIACDetails.Clone

        rangeHIACDetails.maxVA = 1300
        rangeHIACDetails.maxtime = 10800
        rangeHIACDetails.dutyON = rangeHIACDetails.maxtime  'sec
        rangeHIACDetails.dutyOFF = 0 'sec

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_100A_) = rangeHIACDetails.Clone


        'output 800А DC


        rangeIEETRPDetails.ICC = 400
        rangeIEETRPDetails.maxW = 2600
        rangeIEETRPDetails.maxtime = 140

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.DC_400A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 300
        rangeIEETRPDetails.maxW = 1950
        rangeIEETRPDetails.maxtime = 180

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.DC_300A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 200
        rangeIEETRPDetails.maxW = 1300
        rangeIEETRPDetails.maxtime = 10800

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.DC_200A_) = rangeIEETRPDetails.Clone

        rangeIEETRPDetails.ICC = 100
        rangeIEETRPDetails.maxW = 630
        rangeIEETRPDetails.maxtime = 36000

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.DC_100A_) = rangeIEETRPDetails.Clone


        ' '-----------------------------

        '110V
        'junior injection  ac 6A

        rangeLIACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ' The 6 A curve, its maxV and maxVA, and the DC_6A_ entry all repeat the 230 V values
        ' unchanged.
        ReDim rangeLIACDetails.CurveLimits(2)
        rangeLIACDetails.CurveLimits(0).freq = 15#
        rangeLIACDetails.CurveLimits(0).value = 2.4
        rangeLIACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeLIACDetails.CurveLimits(1).freq = 40
        rangeLIACDetails.CurveLimits(1).value = 6
        rangeLIACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeLIACDetails.CurveLimits(2).freq = 500
        rangeLIACDetails.CurveLimits(2).value = 6
        rangeLIACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeLIACDetails.maxVA = 420
        rangeLIACDetails.maxV = 70
        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_6A_) = rangeLIACDetails.Clone


        '140 V range

        rangeLIACDetails.maxVA = 420
        rangeLIACDetails.maxV = 140

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_6A_V140_) = rangeLIACDetails.Clone


        'junior injection DC

        rangeLIEETRPDetails.ICC = 6
        rangeLIEETRPDetails.maxW = 390
        rangeLIEETRPDetails.maxV = 65

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.DC_6A_) = rangeLIEETRPDetails.Clone
        '='''''''''''''''''
        'junior AС


        rangeHVACDetails.maxI = New Double() {}
        ' All three high-voltage ranges and their tiers repeat the 230 V table exactly. A change
        ' to one table must be copied to the other for both mains settings to agree.
        rangeHVACDetails.maxVA = New Double() {}
        rangeHVACDetails.maxtime = New Double() {}

        rangeHVACDetails.recoverytime = New Double() {}
        ReDim rangeHVACDetails.maxI(2)
        ReDim rangeHVACDetails.maxVA(2)
        ReDim rangeHVACDetails.maxtime(2)
        ReDim rangeHVACDetails.recoverytime(2)

        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails.CurveLimits(8)
        rangeHVACDetails.CurveLimits(0).freq = 15
        rangeHVACDetails.CurveLimits(0).value = 720
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).value = 2000
        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(2).value = 2000
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(3).value = 1980
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(4).value = 1896
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 1840
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(6).value = 1730
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(7).value = 1592
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(8).value = 1400
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeHVACDetails.maxI(0) = 1.25
        rangeHVACDetails.maxI(1) = 1.0#
        rangeHVACDetails.maxI(2) = 0.5#

        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        rangeHVACDetails.recoverytime(0) = 120 'min
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue

        ' As on 230 V, Clone copies the tier arrays here, before they are overwritten for AC_1kV_.
        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_2kV_) = rangeHVACDetails.Clone

        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails.CurveLimits(8)
        rangeHVACDetails.CurveLimits(0).freq = 15
        rangeHVACDetails.CurveLimits(0).value = 370
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).value = 1000
        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(2).value = 1000
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(3).value = 990
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(4).value = 948
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 920
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(6).value = 865
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(7).value = 796
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(8).value = 700
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeHVACDetails.maxI(0) = 2.5
        rangeHVACDetails.maxI(1) = 2.0#
        rangeHVACDetails.maxI(2) = 1.0#

        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        rangeHVACDetails.recoverytime(0) = 120 'min
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_1kV_) = rangeHVACDetails.Clone

        rangeHVACDetails.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails.CurveLimits(8)
        rangeHVACDetails.CurveLimits(0).freq = 15
        rangeHVACDetails.CurveLimits(0).value = 185
        rangeHVACDetails.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(1).value = 500
        rangeHVACDetails.CurveLimits(1).freq = 50#
        rangeHVACDetails.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(2).value = 500
        rangeHVACDetails.CurveLimits(2).freq = 60#
        rangeHVACDetails.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(3).value = 495
        rangeHVACDetails.CurveLimits(3).freq = 100.0#
        rangeHVACDetails.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(4).value = 474
        rangeHVACDetails.CurveLimits(4).freq = 150.0#
        rangeHVACDetails.CurveLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(5).value = 460
        rangeHVACDetails.CurveLimits(5).freq = 200.0#
        rangeHVACDetails.CurveLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(6).value = 432
        rangeHVACDetails.CurveLimits(6).freq = 300.0#
        rangeHVACDetails.CurveLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(7).value = 398
        rangeHVACDetails.CurveLimits(7).freq = 400
        rangeHVACDetails.CurveLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails.CurveLimits(8).value = 350
        rangeHVACDetails.CurveLimits(8).freq = 500
        rangeHVACDetails.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        rangeHVACDetails.maxI(0) = 5
        rangeHVACDetails.maxI(1) = 4.0#
        rangeHVACDetails.maxI(2) = 2.0#

        rangeHVACDetails.maxVA(0) = 2500
        rangeHVACDetails.maxVA(1) = 2000
        rangeHVACDetails.maxVA(2) = 1000

        rangeHVACDetails.maxtime(0) = 60
        rangeHVACDetails.maxtime(1) = 130
        rangeHVACDetails.maxtime(2) = 10800

        rangeHVACDetails.recoverytime(0) = 120 'min
        rangeHVACDetails.recoverytime(1) = 240 'min
        rangeHVACDetails.recoverytime(2) = Double.MaxValue

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_500V_) = rangeHVACDetails.Clone

        Dim rangeHVACDetails140V As struct_LOWVAC_OUTPUTDETAILS
        ' AC_140V_ and AC_70V_ repeat the 230 V curves and maxVA.
        rangeHVACDetails140V.CurveLimits = New struct_CURVE_LIMITS() {}

        ReDim rangeHVACDetails140V.CurveLimits(2)
        rangeHVACDetails140V.CurveLimits(0).freq = 15
        rangeHVACDetails140V.CurveLimits(0).value = 56
        rangeHVACDetails140V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(1).freq = 40
        rangeHVACDetails140V.CurveLimits(1).value = 140
        rangeHVACDetails140V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(2).freq = 500
        rangeHVACDetails140V.CurveLimits(2).value = 140
        rangeHVACDetails140V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.maxVA = 420

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_140V_) = rangeHVACDetails140V.Clone

        rangeHVACDetails140V.CurveLimits = New struct_CURVE_LIMITS() {}

        ReDim rangeHVACDetails140V.CurveLimits(2)
        rangeHVACDetails140V.CurveLimits(0).freq = 15
        rangeHVACDetails140V.CurveLimits(0).value = 28
        rangeHVACDetails140V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(1).freq = 40
        rangeHVACDetails140V.CurveLimits(1).value = 70
        rangeHVACDetails140V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.CurveLimits(2).freq = 500
        rangeHVACDetails140V.CurveLimits(2).value = 70
        rangeHVACDetails140V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails140V.maxVA = 420

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.AC_70V_) = rangeHVACDetails140V.Clone

        '--



        rangeBuxDetails110V.CurveLimits = New struct_CURVE_LIMITS() {}

        ' Values are the 110 V AC_800A_ curve times 3.75 at the same 9 breakpoints, for example
        ' 550 × 3.75 = 2062.5.
        ReDim rangeBuxDetails110V.CurveLimits(8)

        ' Below 20 Hz this curve holds 1500, the same as the 230 V EXT_3000A_ curve, because 400 ×
        ' 3.75 = 1500 on both tables.
        rangeBuxDetails110V.CurveLimits(0).freq = 15#
        rangeBuxDetails110V.CurveLimits(0).value = 1500
        rangeBuxDetails110V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(1).freq = 19.9
        rangeBuxDetails110V.CurveLimits(1).value = 1500
        rangeBuxDetails110V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The value is flat at 2062.5 from 20 to 140 Hz and then falls linearly to 1500 by 210 Hz.
        ' 175 Hz returns 2062.5 − 8.036 × 35 = 1781.25.
        rangeBuxDetails110V.CurveLimits(2).freq = 20#
        rangeBuxDetails110V.CurveLimits(2).value = 2062.5
        rangeBuxDetails110V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(3).freq = 140#
        rangeBuxDetails110V.CurveLimits(3).value = 2062.5
        rangeBuxDetails110V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(4).freq = 210
        rangeBuxDetails110V.CurveLimits(4).value = 1500
        rangeBuxDetails110V.CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_

        ' The LIMIT_ steps give 1312.5 for 210–240 Hz, 1050 for 240–300 Hz, 750 for 300–400 Hz and
        ' 375 for 400–500 Hz.
        rangeBuxDetails110V.CurveLimits(5).freq = 240
        rangeBuxDetails110V.CurveLimits(5).value = 1312.5
        rangeBuxDetails110V.CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(6).freq = 300
        rangeBuxDetails110V.CurveLimits(6).value = 1050
        rangeBuxDetails110V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(7).freq = 400
        rangeBuxDetails110V.CurveLimits(7).value = 750
        rangeBuxDetails110V.CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(8).freq = 500
        rangeBuxDetails110V.CurveLimits(8).value = 375
        rangeBuxDetails110V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_


        ' The EXT slots on 110 V hold 9 points each against 13 on 230 V, so GetMaxOutput's loop
        ' runs at most 8 steps here.
        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.EXT_3000A_) = rangeBuxDetails110V.Clone



        ' Values are times 2.5, for example 550 × 2.5 = 1375. Despite the local name, they are
        ' stored under EXT_2000A_ of the 110 V table.
        rangeBuxDetails230V.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeBuxDetails230V.CurveLimits(8)

        rangeBuxDetails230V.CurveLimits(0).freq = 15#
        ' The scratch named for 230 V carries the 110 V 2000 A curve: 400 × 2.5 = 1000 below 20
        ' Hz.
        rangeBuxDetails230V.CurveLimits(0).value = 1000
        rangeBuxDetails230V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(1).freq = 19.9
        rangeBuxDetails230V.CurveLimits(1).value = 1000
        rangeBuxDetails230V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(2).freq = 20#
        rangeBuxDetails230V.CurveLimits(2).value = 1375
        rangeBuxDetails230V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(3).freq = 140#
        rangeBuxDetails230V.CurveLimits(3).value = 1375
        rangeBuxDetails230V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 140–210 Hz segment falls from 1375 to 1000, a slope of −5.357, so 175 Hz returns
        ' 1187.5.
        rangeBuxDetails230V.CurveLimits(4).freq = 210
        rangeBuxDetails230V.CurveLimits(4).value = 1000
        rangeBuxDetails230V.CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(5).freq = 240
        rangeBuxDetails230V.CurveLimits(5).value = 875
        rangeBuxDetails230V.CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(6).freq = 300
        rangeBuxDetails230V.CurveLimits(6).value = 700
        rangeBuxDetails230V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(7).freq = 400
        rangeBuxDetails230V.CurveLimits(7).value = 500
        rangeBuxDetails230V.CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(8).freq = 500
        rangeBuxDetails230V.CurveLimits(8).value = 250
        rangeBuxDetails230V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_


        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.EXT_2000A_) = rangeBuxDetails230V.Clone


        'ðó÷íîé BUX 5000A

        rangeBuxDetails110V.CurveLimits = New struct_CURVE_LIMITS() {}
        ' Values are times 6.25, for example 550 × 6.25 = 3437.5.
        ReDim rangeBuxDetails110V.CurveLimits(8)

        rangeBuxDetails110V.CurveLimits(0).freq = 15#
        ' The 15 to 19.9 Hz segment is flat at 2500, so lower frequencies also return 2500, and
        ' EXT_5000A_2 returns 1250 there on 110 V.
        rangeBuxDetails110V.CurveLimits(0).value = 2500
        rangeBuxDetails110V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(1).freq = 19.9
        rangeBuxDetails110V.CurveLimits(1).value = 2500
        rangeBuxDetails110V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(2).freq = 20#
        rangeBuxDetails110V.CurveLimits(2).value = 3437.5
        rangeBuxDetails110V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 140–210 Hz segment falls from 3437.5 to 2500, a slope of −13.393, so 175 Hz returns
        ' 2968.75. EXT_5000A_4 scales that to 742.1875.
        rangeBuxDetails110V.CurveLimits(3).freq = 140#
        rangeBuxDetails110V.CurveLimits(3).value = 3437.5
        rangeBuxDetails110V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails110V.CurveLimits(4).freq = 210
        rangeBuxDetails110V.CurveLimits(4).value = 2500
        rangeBuxDetails110V.CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(5).freq = 240
        rangeBuxDetails110V.CurveLimits(5).value = 2187.5
        rangeBuxDetails110V.CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(6).freq = 300
        rangeBuxDetails110V.CurveLimits(6).value = 1750
        rangeBuxDetails110V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(7).freq = 400
        rangeBuxDetails110V.CurveLimits(7).value = 1250
        rangeBuxDetails110V.CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails110V.CurveLimits(8).freq = 500
        rangeBuxDetails110V.CurveLimits(8).value = 625
        rangeBuxDetails110V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_


        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.EXT_5000A_) = rangeBuxDetails110V.Clone

        'ðó÷íîé BUX 7000A

        rangeBuxDetails230V.CurveLimits = New struct_CURVE_LIMITS() {}
        ' Values are times 8.75, for example 550 × 8.75 = 4812.5.
        ReDim rangeBuxDetails230V.CurveLimits(8)

        rangeBuxDetails230V.CurveLimits(0).freq = 15#
        ' The 15 to 19.9 Hz segment is flat at 3500, from 400 × 8.75.
        rangeBuxDetails230V.CurveLimits(0).value = 3500
        rangeBuxDetails230V.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(1).freq = 19.9
        rangeBuxDetails230V.CurveLimits(1).value = 3500
        rangeBuxDetails230V.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(2).freq = 20#
        rangeBuxDetails230V.CurveLimits(2).value = 4812.5
        rangeBuxDetails230V.CurveLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 20 to 140 Hz the curve holds 4812.5. The 140–210 Hz segment then falls to 3500, so
        ' 175 Hz returns 4156.25.
        rangeBuxDetails230V.CurveLimits(3).freq = 140#
        rangeBuxDetails230V.CurveLimits(3).value = 4812.5
        rangeBuxDetails230V.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxDetails230V.CurveLimits(4).freq = 210
        rangeBuxDetails230V.CurveLimits(4).value = 3500
        rangeBuxDetails230V.CurveLimits(4).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(5).freq = 240
        rangeBuxDetails230V.CurveLimits(5).value = 3062.5
        rangeBuxDetails230V.CurveLimits(5).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(6).freq = 300
        rangeBuxDetails230V.CurveLimits(6).value = 2450
        rangeBuxDetails230V.CurveLimits(6).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(7).freq = 400
        rangeBuxDetails230V.CurveLimits(7).value = 1750
        rangeBuxDetails230V.CurveLimits(7).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxDetails230V.CurveLimits(8).freq = 500
        rangeBuxDetails230V.CurveLimits(8).value = 875
        rangeBuxDetails230V.CurveLimits(8).mode = enumLIMITS_MODE.LIMIT_

        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.EXT_7000A_) = rangeBuxDetails230V.Clone


        ' The 12 kV entry repeats the 230 V one, including its single-element tier arrays.
        ReDim rangeHVACDetails12kVClass.maxI(0)
        ReDim rangeHVACDetails12kVClass.maxVA(0)
        ReDim rangeHVACDetails12kVClass.maxtime(0)
        ReDim rangeHVACDetails12kVClass.recoverytime(0)
        rangeHVACDetails12kVClass.CurveLimits = New struct_CURVE_LIMITS() {}
        ReDim rangeHVACDetails12kVClass.CurveLimits(3)
        rangeHVACDetails12kVClass.CurveLimits(0).freq = 15
        rangeHVACDetails12kVClass.CurveLimits(0).value = 4500
        rangeHVACDetails12kVClass.CurveLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeHVACDetails12kVClass.CurveLimits(1).freq = 40#
        rangeHVACDetails12kVClass.CurveLimits(1).value = 12000
        rangeHVACDetails12kVClass.CurveLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails12kVClass.CurveLimits(2).freq = 400#
        rangeHVACDetails12kVClass.CurveLimits(2).value = 12000
        rangeHVACDetails12kVClass.CurveLimits(2).mode = enumLIMITS_MODE.LIMIT_

        rangeHVACDetails12kVClass.CurveLimits(3).freq = 500#
        rangeHVACDetails12kVClass.CurveLimits(3).value = 6000
        rangeHVACDetails12kVClass.CurveLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        rangeHVACDetails12kVClass.maxI(0) = 0.3
        rangeHVACDetails12kVClass.maxVA(0) = 1200
        rangeHVACDetails12kVClass.maxtime(0) = 10800

        rangeHVACDetails12kVClass.recoverytime(0) = Double.MaxValue

        ' This is the last store of the 110 V sub. Afterwards every RANGE_OUTPUTS slot filled on
        ' 230 V is also filled here.
        OutputRangeDetails110V(CommonEnums.RANGE_OUTPUTS.TD_12KV_) = rangeHVACDetails12kVClass.Clone
    End Sub

    ''' <summary>
    ''' Voltages must stay ascending. The lookup stops at the first point at or above the input.
    ''' </summary>
    Sub InitializeReactorInductanceCurve()

        Dim rangeReactorInductance As struct_ReactorInductance

        ' Four points, indexes 0 to 3. Every mode is INTERPOLATE_, so every segment and both
        ' extrapolated ends are straight lines.
        ReDim rangeReactorInductance.ReactorLimits(3)

        rangeReactorInductance.ReactorLimits(0).voltage = 500
        rangeReactorInductance.ReactorLimits(0).inductance = 44.25
        rangeReactorInductance.ReactorLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 500 to 1000 V segment falls 1.75, a slope of −0.0035 per volt, so 750 V returns
        ' 44.25 − 0.0035 × 250 = 43.375.
        rangeReactorInductance.ReactorLimits(1).voltage = 1000
        rangeReactorInductance.ReactorLimits(1).inductance = 42.5
        rangeReactorInductance.ReactorLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeReactorInductance.ReactorLimits(2).voltage = 2500
        rangeReactorInductance.ReactorLimits(2).inductance = 41.5
        rangeReactorInductance.ReactorLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 2500 to 7000 V segment falls 0.72, a slope of −0.00016 per volt. GetRealReactance
        ' continues this segment above 7000 V.
        rangeReactorInductance.ReactorLimits(3).voltage = 7000
        rangeReactorInductance.ReactorLimits(3).inductance = 40.78
        rangeReactorInductance.ReactorLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_


        ' Clone gives the slot its own copy of the four points before the local goes out of scope.
        ReactorInductanceDetails(0) = rangeReactorInductance.Clone

    End Sub

    ''' <summary>
    ''' Interpolates inductance by voltage. Example at 1750 V: the 1000–2500 V segment gives 42.5 −
    ''' 750 / 1500 = 42.0. Below 500 V the first segment is extrapolated, so 0 V gives 44.25 +
    ''' 0.0035 × 500 = 46.0.
    ''' </summary>
    Public Function GetRealReactance(ByVal voltage As Double) As Double
        Dim i As Integer
        Dim curveslope As Double

        ' The slot array is copied before index 0 is read. The copy is shallow, so the curve read
        ' is the one the Initialize sub stored.
        Dim PReactorInductanceDetails() = ReactorInductanceDetails.Clone

        ' Assigning the Object slot to a structure variable unboxes a copy of the structure. Its
        ' ReactorLimits field still refers to the stored array.
        Dim rangeReactorInductance As struct_ReactorInductance = PReactorInductanceDetails(0)


        ' i is declared at method level so that the extrapolation after the loop can reuse it. A
        ' For-declared i would not be in scope there.
        For i = 1 To rangeReactorInductance.ReactorLimits.Length - 1
            ' At exactly 1000 V the test stops at point 1 and the result is 42.5, that point's own
            ' value.
            If voltage <= rangeReactorInductance.ReactorLimits(i).voltage Then

                Select Case rangeReactorInductance.ReactorLimits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        curveslope = (rangeReactorInductance.ReactorLimits(i).inductance - rangeReactorInductance.ReactorLimits(i - 1).inductance) / (rangeReactorInductance.ReactorLimits(i).voltage - rangeReactorInductance.ReactorLimits(i - 1).voltage)
                        Return rangeReactorInductance.ReactorLimits(i - 1).inductance + curveslope * (voltage - rangeReactorInductance.ReactorLimits(i - 1).voltage)
                    Case enumLIMITS_MODE.LIMIT_
                        Return rangeReactorInductance.ReactorLimits(i).inductance

                End Select


            End If
        Next

        ' Unlike GetMaxOutput, an input above the last point does not return 0: the last segment's
        ' slope is continued. Example at 9250 V: 41.5 − 0.00016 × 6750 = 40.42. This requires at
        ' least two points.
        i = rangeReactorInductance.ReactorLimits.Length - 1
        ' Only voltages above 7000 reach this step. 7000 V exactly returns 40.78 inside the loop.
        curveslope = (rangeReactorInductance.ReactorLimits(i).inductance - rangeReactorInductance.ReactorLimits(i - 1).inductance) / (rangeReactorInductance.ReactorLimits(i).voltage - rangeReactorInductance.ReactorLimits(i - 1).voltage)
        Return rangeReactorInductance.ReactorLimits(i - 1).inductance + curveslope * (voltage - rangeReactorInductance.ReactorLimits(i - 1).voltage)

    End Function
    ''' <summary>
    ''' Currents must stay ascending. Between 8 and 18 A the drop is flat at 1.6 because both ends
    ''' hold the same value.
    ''' </summary>
    Sub InitializeDiodesVoltageDropCurve()

        Dim rangeDiodesVoltageDrop As struct_DiodesVoltageDrop

        ' Six points, indexes 0 to 5, all INTERPOLATE_.
        ReDim rangeDiodesVoltageDrop.CurrentLimits(5)

        rangeDiodesVoltageDrop.CurrentLimits(0).current = 0.1
        ' The 0.1 to 1 A segment rises 0.1 over 0.9 A, a slope of about 0.111, so 0.55 A returns
        ' 1.30. Below 0.1 A the same slope is extrapolated, giving about 1.239 at 0 A.
        rangeDiodesVoltageDrop.CurrentLimits(0).voltagedrop = 1.25
        rangeDiodesVoltageDrop.CurrentLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeDiodesVoltageDrop.CurrentLimits(1).current = 1
        ' The 1 to 3 A segment rises 0.05, a slope of 0.025, so 2 A returns 1.375.
        rangeDiodesVoltageDrop.CurrentLimits(1).voltagedrop = 1.35
        rangeDiodesVoltageDrop.CurrentLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeDiodesVoltageDrop.CurrentLimits(2).current = 3
        rangeDiodesVoltageDrop.CurrentLimits(2).voltagedrop = 1.4
        rangeDiodesVoltageDrop.CurrentLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeDiodesVoltageDrop.CurrentLimits(3).current = 8
        rangeDiodesVoltageDrop.CurrentLimits(3).voltagedrop = 1.6
        rangeDiodesVoltageDrop.CurrentLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeDiodesVoltageDrop.CurrentLimits(4).current = 18
        rangeDiodesVoltageDrop.CurrentLimits(4).voltagedrop = 1.6
        rangeDiodesVoltageDrop.CurrentLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 18 to 35 A segment rises 0.05 over 17 A, a slope of about 0.00294.
        ' GetRealVoltageDrop continues this slope above 35 A.
        rangeDiodesVoltageDrop.CurrentLimits(5).current = 35
        rangeDiodesVoltageDrop.CurrentLimits(5).voltagedrop = 1.65
        rangeDiodesVoltageDrop.CurrentLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Clone gives the slot its own copy of the six points.
        DiodesVoltageDrop20ADetails(0) = rangeDiodesVoltageDrop.Clone
    End Sub
    ''' <summary>
    ''' Example at 5 A: 1.4 + 0.04 × 2 = 1.48. Above 35 A the 18–35 A segment is extrapolated, so 52
    ''' A gives 1.70.
    ''' </summary>
    Public Function GetRealVoltageDrop(ByVal current As Double) As Double

        Dim i As Integer
        Dim curveslope As Double
        ' A shallow copy of the one-slot array. Index 0 then yields the boxed curve, which is
        ' unboxed on the next step.
        Dim PDiodesVoltageDrop20ADetails() = DiodesVoltageDrop20ADetails.Clone

        Dim rangeDiodesVoltageDropCurve As struct_DiodesVoltageDrop = PDiodesVoltageDrop20ADetails(0)


        For i = 1 To rangeDiodesVoltageDropCurve.CurrentLimits.Length - 1
            ' At exactly 8 A the loop stops at point 3 and returns 1.6. At 10 A the 8–18 A segment
            ' has slope 0 and also returns 1.6.
            If current <= rangeDiodesVoltageDropCurve.CurrentLimits(i).current Then

                Select Case rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        curveslope = (rangeDiodesVoltageDropCurve.CurrentLimits(i).voltagedrop - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).voltagedrop) / (rangeDiodesVoltageDropCurve.CurrentLimits(i).current - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).current)
                        Return rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).voltagedrop + curveslope * (current - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).current)
                    Case enumLIMITS_MODE.LIMIT_
                        Return rangeDiodesVoltageDropCurve.CurrentLimits(i).voltagedrop

                End Select


            End If
        Next

        ' Only currents above 35 A reach this step. It takes the last two points, 18 and 35 A.
        i = rangeDiodesVoltageDropCurve.CurrentLimits.Length - 1
        curveslope = (rangeDiodesVoltageDropCurve.CurrentLimits(i).voltagedrop - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).voltagedrop) / (rangeDiodesVoltageDropCurve.CurrentLimits(i).current - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).current)
        Return rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).voltagedrop + curveslope * (current - rangeDiodesVoltageDropCurve.CurrentLimits(i - 1).current)

    End Function
    ''' <summary>
    ''' Fills StepAndTouchDetails slots 1 to 3, one per standard. Slot 0 is never written. Times
    ''' must be ascending within each standard.
    ''' </summary>
    Sub InitializeStepAndTouchLimits()

        Dim rangeCurveLimits As struct_StepAndTouchLimits
        'EN50522_Epfl = 1

        ReDim rangeCurveLimits.VoltageLimits(25)
        ' Example at 0.12 s: 654 − 1100 × 0.02 = 632. Below 0.01 s the first segment is
        ' extrapolated, so 0.005 s gives 799.25.
        rangeCurveLimits.VoltageLimits(0).time = 0.01
        ' This standard's curve has 26 points, indexes 0 to 25, every one but the last marked
        ' INTERPOLATE_.
        rangeCurveLimits.VoltageLimits(0).voltage = 790
        rangeCurveLimits.VoltageLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 0.01 to 0.05 s segment falls 74, a slope of −1850, so 0.03 s returns 790 − 1850 ×
        ' 0.02 = 753.
        rangeCurveLimits.VoltageLimits(1).time = 0.05
        rangeCurveLimits.VoltageLimits(1).voltage = 716
        rangeCurveLimits.VoltageLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(2).time = 0.1
        rangeCurveLimits.VoltageLimits(2).voltage = 654
        rangeCurveLimits.VoltageLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(3).time = 0.15
        rangeCurveLimits.VoltageLimits(3).voltage = 599
        rangeCurveLimits.VoltageLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(4).time = 0.2
        rangeCurveLimits.VoltageLimits(4).voltage = 537
        rangeCurveLimits.VoltageLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(5).time = 0.25
        rangeCurveLimits.VoltageLimits(5).voltage = 464
        rangeCurveLimits.VoltageLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(6).time = 0.3
        rangeCurveLimits.VoltageLimits(6).voltage = 397
        rangeCurveLimits.VoltageLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(7).time = 0.35
        rangeCurveLimits.VoltageLimits(7).voltage = 340
        rangeCurveLimits.VoltageLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(8).time = 0.4
        rangeCurveLimits.VoltageLimits(8).voltage = 292
        rangeCurveLimits.VoltageLimits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(9).time = 0.45
        rangeCurveLimits.VoltageLimits(9).voltage = 252
        rangeCurveLimits.VoltageLimits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(10).time = 0.5
        rangeCurveLimits.VoltageLimits(10).voltage = 220
        rangeCurveLimits.VoltageLimits(10).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(11).time = 0.55
        rangeCurveLimits.VoltageLimits(11).voltage = 197
        rangeCurveLimits.VoltageLimits(11).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(12).time = 0.6
        rangeCurveLimits.VoltageLimits(12).voltage = 180
        rangeCurveLimits.VoltageLimits(12).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(13).time = 0.65
        rangeCurveLimits.VoltageLimits(13).voltage = 167
        rangeCurveLimits.VoltageLimits(13).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(14).time = 0.7
        rangeCurveLimits.VoltageLimits(14).voltage = 157
        rangeCurveLimits.VoltageLimits(14).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(15).time = 0.75
        rangeCurveLimits.VoltageLimits(15).voltage = 148
        rangeCurveLimits.VoltageLimits(15).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(16).time = 0.8
        rangeCurveLimits.VoltageLimits(16).voltage = 139
        rangeCurveLimits.VoltageLimits(16).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(17).time = 0.85
        rangeCurveLimits.VoltageLimits(17).voltage = 133
        rangeCurveLimits.VoltageLimits(17).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(18).time = 0.9
        rangeCurveLimits.VoltageLimits(18).voltage = 127
        rangeCurveLimits.VoltageLimits(18).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 0.9 to 1 s the step widens to 0.1 s, and 0.95 s returns 127 − 100 × 0.05 = 122.
        rangeCurveLimits.VoltageLimits(19).time = 1
        rangeCurveLimits.VoltageLimits(19).voltage = 117
        rangeCurveLimits.VoltageLimits(19).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(20).time = 1.5
        rangeCurveLimits.VoltageLimits(20).voltage = 102
        rangeCurveLimits.VoltageLimits(20).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 2 to 3 s segment falls 6, so 2.5 s returns 93.
        rangeCurveLimits.VoltageLimits(21).time = 2
        rangeCurveLimits.VoltageLimits(21).voltage = 96
        rangeCurveLimits.VoltageLimits(21).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(22).time = 3
        rangeCurveLimits.VoltageLimits(22).voltage = 90
        rangeCurveLimits.VoltageLimits(22).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(23).time = 5
        rangeCurveLimits.VoltageLimits(23).voltage = 86
        rangeCurveLimits.VoltageLimits(23).mode = enumLIMITS_MODE.INTERPOLATE_

        ' From 5 to 10 s the curve falls only 1, a slope of −0.2, so 7.5 s returns 85.5.
        rangeCurveLimits.VoltageLimits(24).time = 10
        rangeCurveLimits.VoltageLimits(24).voltage = 85
        rangeCurveLimits.VoltageLimits(24).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 10 to 10.1 s segment interpolates 85 → 80, because the 10 s point is INTERPOLATE_,
        ' so 10.05 s gives 82.5. The LIMIT_ on this last point is never read.
        rangeCurveLimits.VoltageLimits(25).time = 10.1
        ' 80 is the lowest tabulated value on this curve. The lookup returns it at exactly 10.1 s,
        ' where the loop stops at the last point.
        rangeCurveLimits.VoltageLimits(25).voltage = 80
        rangeCurveLimits.VoltageLimits(25).mode = enumLIMITS_MODE.LIMIT_

        ' Slot 1 is the EN50522_ entry read by GetRealStepAndTouchStandard. The ReDim that follows
        ' allocates a new array for the scratch structure.
        StepAndTouchDetails(1) = rangeCurveLimits.Clone

        '  IEEE80_5 = 2
        ReDim rangeCurveLimits.VoltageLimits(17)
        '0.06 - 0.97
        '0.07 - 0.9
        '0.1 - 0.75
        '0.2 - 0.54
        '0.3 - 0.44
        '0.4 - 0.37
        '0.6 - 0.31
        '0.9 - 0.25

        '2 - 0.17
        '3 - 0.14
        '4 - 0.125
        '5 - 0.11
        '6 - 0.1
        '7 - 0.09
        '8 - 0.085
        '9 - 0.08
        '10 - 0.075
        rangeCurveLimits.VoltageLimits(0).time = 0.06
        ' IEEE80_ curve with 18 points, stored in slot 2. Example at 1.5 s: 240 − 70 × 0.5 = 205.
        rangeCurveLimits.VoltageLimits(0).voltage = 980
        rangeCurveLimits.VoltageLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 0.06 to 0.07 s segment falls 80 over 0.01 s, a slope of −8000, so 0.065 s returns
        ' 940.
        rangeCurveLimits.VoltageLimits(1).time = 0.07
        rangeCurveLimits.VoltageLimits(1).voltage = 900
        rangeCurveLimits.VoltageLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 0.1 to 0.2 s segment falls 210, a slope of −2100, so 0.15 s returns 750 − 2100 ×
        ' 0.05 = 645.
        rangeCurveLimits.VoltageLimits(2).time = 0.1
        rangeCurveLimits.VoltageLimits(2).voltage = 750
        rangeCurveLimits.VoltageLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(3).time = 0.2
        rangeCurveLimits.VoltageLimits(3).voltage = 540
        rangeCurveLimits.VoltageLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(4).time = 0.3
        rangeCurveLimits.VoltageLimits(4).voltage = 440
        rangeCurveLimits.VoltageLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(5).time = 0.4
        rangeCurveLimits.VoltageLimits(5).voltage = 370
        rangeCurveLimits.VoltageLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(6).time = 0.6
        rangeCurveLimits.VoltageLimits(6).voltage = 310
        rangeCurveLimits.VoltageLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(7).time = 0.9
        rangeCurveLimits.VoltageLimits(7).voltage = 250
        rangeCurveLimits.VoltageLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(8).time = 1
        rangeCurveLimits.VoltageLimits(8).voltage = 240
        rangeCurveLimits.VoltageLimits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(9).time = 2
        rangeCurveLimits.VoltageLimits(9).voltage = 170
        rangeCurveLimits.VoltageLimits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(10).time = 3
        rangeCurveLimits.VoltageLimits(10).voltage = 140
        rangeCurveLimits.VoltageLimits(10).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(11).time = 4
        rangeCurveLimits.VoltageLimits(11).voltage = 125
        rangeCurveLimits.VoltageLimits(11).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(12).time = 5
        rangeCurveLimits.VoltageLimits(12).voltage = 110
        rangeCurveLimits.VoltageLimits(12).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(13).time = 6
        rangeCurveLimits.VoltageLimits(13).voltage = 100
        rangeCurveLimits.VoltageLimits(13).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(14).time = 7
        rangeCurveLimits.VoltageLimits(14).voltage = 90
        rangeCurveLimits.VoltageLimits(14).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(15).time = 8
        rangeCurveLimits.VoltageLimits(15).voltage = 85
        rangeCurveLimits.VoltageLimits(15).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(16).time = 9
        rangeCurveLimits.VoltageLimits(16).voltage = 80
        rangeCurveLimits.VoltageLimits(16).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(17).time = 10
        rangeCurveLimits.VoltageLimits(17).voltage = 75
        rangeCurveLimits.VoltageLimits(17).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Slot 2 receives 18 points. Like slot 1 it holds Clone's copy, so the ReDim to 11 points
        ' that follows cannot shrink it.
        StepAndTouchDetails(2) = rangeCurveLimits.Clone


        ' CENELEC637_ curve with 11 points, stored in slot 3. Example at 0.5 s: 440 − 933.3 × 0.01
        ' = 430.7. The last segment runs from 1.1 to 10 s, so 5 s gives 200 − 4.494 × 3.9 = 182.5.
        ReDim rangeCurveLimits.VoltageLimits(10)
        '0.04 - 1.6
        '0.08 - 1.4
        '0.14 - 1.2
        '0.2 - 1.0
        '0.29 - 0.8
        '0.39 - 0.6
        '0.49 - 0.44
        '0.64 - 0.3
        '0.72 - 0.25
        '1.1 - 0.2

        '10 - 0.16
        rangeCurveLimits.VoltageLimits(0).time = 0.04
        ' The commented pairs above list these points with voltages divided by 1000, for example
        ' 1.6 for 1600.
        rangeCurveLimits.VoltageLimits(0).voltage = 1600
        rangeCurveLimits.VoltageLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 0.04 to 0.08 s segment falls 200 over 0.04 s, a slope of −5000, so 0.06 s returns
        ' 1500.
        rangeCurveLimits.VoltageLimits(1).time = 0.08
        rangeCurveLimits.VoltageLimits(1).voltage = 1400
        rangeCurveLimits.VoltageLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(2).time = 0.14
        rangeCurveLimits.VoltageLimits(2).voltage = 1200
        rangeCurveLimits.VoltageLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(3).time = 0.2
        rangeCurveLimits.VoltageLimits(3).voltage = 1000
        rangeCurveLimits.VoltageLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(4).time = 0.29
        rangeCurveLimits.VoltageLimits(4).voltage = 800
        rangeCurveLimits.VoltageLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(5).time = 0.39
        rangeCurveLimits.VoltageLimits(5).voltage = 600
        rangeCurveLimits.VoltageLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(6).time = 0.49
        rangeCurveLimits.VoltageLimits(6).voltage = 440
        rangeCurveLimits.VoltageLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(7).time = 0.64
        rangeCurveLimits.VoltageLimits(7).voltage = 300
        rangeCurveLimits.VoltageLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(8).time = 0.72
        rangeCurveLimits.VoltageLimits(8).voltage = 250
        rangeCurveLimits.VoltageLimits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeCurveLimits.VoltageLimits(9).time = 1.1
        rangeCurveLimits.VoltageLimits(9).voltage = 200
        rangeCurveLimits.VoltageLimits(9).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 1.1 to 10 s segment is the widest on this curve, at 8.9 s. It is also the segment
        ' extrapolated above 10 s.
        rangeCurveLimits.VoltageLimits(10).time = 10
        rangeCurveLimits.VoltageLimits(10).voltage = 160
        rangeCurveLimits.VoltageLimits(10).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The three filled slots now hold arrays of 26, 18 and 11 points.
        StepAndTouchDetails(3) = rangeCurveLimits.Clone

    End Sub

    ''' <summary>
    ''' The enum value itself is used as the array index, so EN50522_, IEEE80_ and CENELEC637_ must
    ''' equal the slot numbers filled in InitializeStepAndTouchLimits. Values not listed in the
    ''' Select return 0. Above the last time, the last segment is extrapolated.
    ''' </summary>
    Public Function GetRealStepAndTouchStandard(ByVal std As enum_StepAndTouch_Standards, ByVal time As Double) As Double

        Dim i As Integer
        Dim curveslope As Double
        ' The slot array is copied before the Select, even when NONE_ then returns without reading
        ' it.
        Dim PStepAndTouchDetails() = StepAndTouchDetails.Clone

        Dim rangeStepAndTouchLimitsstd As struct_StepAndTouchLimits


        Select Case std
            Case enum_StepAndTouch_Standards.NONE_
                ' Returns before the table is read, so slot 0 needs no data.
                Return 0

            Case enum_StepAndTouch_Standards.EN50522_
                ' Example at 0.1 s exactly: the loop stops at point 2 and returns 716 − 1240 ×
                ' 0.05 = 654, the point's own value.
                rangeStepAndTouchLimitsstd = PStepAndTouchDetails(std)
                For i = 1 To rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                    If time <= rangeStepAndTouchLimitsstd.VoltageLimits(i).time Then

                        Select Case rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage

                        End Select
                    End If
                Next

                ' Reached only when the time is above the last point. The last segment's slope is
                ' continued.
                i = rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                ' For EN50522_ the last pair is 10 s at 85 and 10.1 s at 80, a slope of −50 per
                ' second, so 11 s returns 85 − 50 × 1 = 35.
                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)

            Case enum_StepAndTouch_Standards.IEEE80_
                ' Example at 0.65 s: the 0.6–0.9 s segment runs 310 → 250, a slope of −200, giving
                ' 310 − 200 × 0.05 = 300.
                rangeStepAndTouchLimitsstd = PStepAndTouchDetails(std)
                For i = 1 To rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                    If time <= rangeStepAndTouchLimitsstd.VoltageLimits(i).time Then

                        Select Case rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage

                        End Select
                    End If
                Next

                ' For IEEE80_ the last pair is 9 s at 80 and 10 s at 75, a slope of −5, so 12 s
                ' returns 80 − 5 × 3 = 65.
                i = rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)

            Case enum_StepAndTouch_Standards.CENELEC637_
                ' Example at 0.25 s: the 0.2–0.29 s segment runs 1000 → 800, a slope of about
                ' −2222.2, giving about 888.9.
                rangeStepAndTouchLimitsstd = PStepAndTouchDetails(std)
                For i = 1 To rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                    If time <= rangeStepAndTouchLimitsstd.VoltageLimits(i).time Then

                        Select Case rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).mode
                            Case enumLIMITS_MODE.INTERPOLATE_
                                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                            Case enumLIMITS_MODE.LIMIT_
                                Return rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage

                        End Select
                    End If
                Next

                ' For CENELEC637_ the 1.1–10 s slope of about −4.494 continues, so 12 s returns
                ' 200 − 4.494 × 10.9 ≈ 151.0.
                i = rangeStepAndTouchLimitsstd.VoltageLimits.Length - 1
                curveslope = (rangeStepAndTouchLimitsstd.VoltageLimits(i).voltage - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage) / (rangeStepAndTouchLimitsstd.VoltageLimits(i).time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)
                Return rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).voltage + curveslope * (time - rangeStepAndTouchLimitsstd.VoltageLimits(i - 1).time)

        End Select

    End Function

    'output ranges

    Sub InitializeSTLGRanges()
        ' Each range and its _R counterpart get identical values. RESERVED0 is filled with zeros.
        ' Every enumSTLG_RANGES value used must be at most 10.
        Dim tmp_range As struct_STEPANDTOUCH_RANGES

        ' Each voltage and current pair multiplies to between 5115 and 5145: 49 × 105 = 5145, 93 ×
        ' 55 = 5115, 147 × 35 = 5145, 233 × 22 = 5126 and 465 × 11 = 5115.
        tmp_range.voltage = 49
        tmp_range.current = 105
        ' Clone is called once per slot, so each slot holds its own boxed copy. The structure has
        ' only Doubles, so a plain assignment would store the same values.
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV49mv105A) = tmp_range.Clone
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV49_R) = tmp_range.Clone

        tmp_range.voltage = 93
        tmp_range.current = 55
        ' The scratch fields are overwritten in place. The copies already stored for the 49 slots
        ' keep their own values.
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV93mv55A) = tmp_range.Clone
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV93_R) = tmp_range.Clone

        tmp_range.voltage = 147
        tmp_range.current = 35
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV147mv35A) = tmp_range.Clone
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV147_R) = tmp_range.Clone

        tmp_range.voltage = 233
        tmp_range.current = 22
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV233mv22A) = tmp_range.Clone
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV233_R) = tmp_range.Clone

        tmp_range.voltage = 465
        tmp_range.current = 11
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV465mv11A) = tmp_range.Clone
        OutputRangeDetailsSTLG(enumSTLG_RANGES.mV465_R) = tmp_range.Clone

        ' Zero voltage and current for RESERVED0. No lookup in this module divides by these.
        tmp_range.voltage = 0
        tmp_range.current = 0
        ' The enum values used as indexes must differ from one another, or a later store would
        ' replace an earlier one in the same slot.
        OutputRangeDetailsSTLG(enumSTLG_RANGES.RESERVED0) = tmp_range.Clone

    End Sub

    'BUX time / current


    Sub InitializeBuxRangeDetails110V()
        ' Slots are positional and are mapped in GetRealBuxGenerationTime: 0 for EXT_2000A_ and
        ' unmatched types, 1 for EXT_3000A_, 2 for EXT_5000A_ and its _2 and _4 variants, 3 for
        ' EXT_7000A_. Currents must be ascending.
        Dim rangeBuxTimeLimits As struct_BuxTimeLimits

        'EXT1000_110V = 0

        ReDim rangeBuxTimeLimits.TimeLimits(3)
        ' Example for this slot at 1150 A: 600 − 1.333 × 150 = 400 s.
        rangeBuxTimeLimits.TimeLimits(0).current = 500
        rangeBuxTimeLimits.TimeLimits(0).time = 36000
        ' Because point 0 is LIMIT_, any current up to 500.1 A, including 0 and exactly 500,
        ' matches the first segment and returns the 500.1 A time, 3600 s.
        rangeBuxTimeLimits.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        ' The 500.1 to 1000 A segment falls 3000 s over 499.9 A, a slope of about −6.0012, so 600
        ' A returns about 3000.5 s.
        rangeBuxTimeLimits.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits.TimeLimits(1).time = 3600
        rangeBuxTimeLimits.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits.TimeLimits(2).current = 1000
        rangeBuxTimeLimits.TimeLimits(2).time = 600
        rangeBuxTimeLimits.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Above 1300 A the 1000–1300 A slope of about −1.333 is continued, so 1400 A returns about
        ' 66.7 s.
        rangeBuxTimeLimits.TimeLimits(3).current = 1300
        rangeBuxTimeLimits.TimeLimits(3).time = 200
        rangeBuxTimeLimits.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Slot 0 holds four points, fewer than any other slot in this table.
        BuxTimeDetails110V(0) = rangeBuxTimeLimits.Clone


        'EXT2000_110V = N(EXT1000_110V)
        Dim rangeBuxTimeLimits2 As struct_BuxTimeLimits

        ' Five points. From 500.1 to 1000 A both ends hold 3600, so the time stays at 3600 s
        ' across that band.
        ReDim rangeBuxTimeLimits2.TimeLimits(4)
        rangeBuxTimeLimits2.TimeLimits(0).current = 500
        rangeBuxTimeLimits2.TimeLimits(0).time = 36000
        rangeBuxTimeLimits2.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits2.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits2.TimeLimits(1).time = 3600
        rangeBuxTimeLimits2.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits2.TimeLimits(2).current = 1000
        rangeBuxTimeLimits2.TimeLimits(2).time = 3600
        rangeBuxTimeLimits2.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 1000 to 1500 A segment falls 2400, a slope of −4.8, so 1250 A returns 3600 − 4.8 ×
        ' 250 = 2400 s.
        rangeBuxTimeLimits2.TimeLimits(3).current = 1500
        rangeBuxTimeLimits2.TimeLimits(3).time = 1200
        rangeBuxTimeLimits2.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 1500 to 2000 A segment falls 900, a slope of −1.8. Above 2000 A that slope is
        ' continued, so 2100 A returns 300 − 1.8 × 100 = 120 s.
        rangeBuxTimeLimits2.TimeLimits(4).current = 2000
        rangeBuxTimeLimits2.TimeLimits(4).time = 300
        rangeBuxTimeLimits2.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Slot 1 is the curve GetRealBuxGenerationTime uses for EXT_3000A_.
        BuxTimeDetails110V(1) = rangeBuxTimeLimits2.Clone


        'EXT5000_110V = N(EXT2000_110V)

        Dim rangeBuxTimeLimits5 As struct_BuxTimeLimits
        ReDim rangeBuxTimeLimits5.TimeLimits(4)
        rangeBuxTimeLimits5.TimeLimits(0).current = 500
        rangeBuxTimeLimits5.TimeLimits(0).time = 36000
        rangeBuxTimeLimits5.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits5.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits5.TimeLimits(1).time = 3600
        rangeBuxTimeLimits5.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 500.1 to 1000 A segment falls 1600, a slope of about −3.2006, so 750 A returns about
        ' 2800.2 s.
        rangeBuxTimeLimits5.TimeLimits(2).current = 1000
        rangeBuxTimeLimits5.TimeLimits(2).time = 2000
        rangeBuxTimeLimits5.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 1000 to 1500 A segment falls 800, a slope of −1.6, so 1250 A returns 1600 s.
        rangeBuxTimeLimits5.TimeLimits(3).current = 1500
        rangeBuxTimeLimits5.TimeLimits(3).time = 1200
        rangeBuxTimeLimits5.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(4).current = 2000
        rangeBuxTimeLimits5.TimeLimits(4).time = 300
        rangeBuxTimeLimits5.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' EXT_5000A_, EXT_5000A_2 and EXT_5000A_4 all read this slot. For example, 700 A on
        ' EXT_5000A_2 reads 1400 A here and returns 2000 − 1.6 × 400 = 1360 s.
        BuxTimeDetails110V(2) = rangeBuxTimeLimits5.Clone

        'EXT7000_110V
        Dim rangeBuxTimeLimits7 As struct_BuxTimeLimits
        ' Currents are the EXT5000 curve times 1.4 (500 × 1.4 = 700, 500.1 × 1.4 = 700.14), with
        ' the same times.
        ReDim rangeBuxTimeLimits7.TimeLimits(4)
        rangeBuxTimeLimits7.TimeLimits(0).current = 700
        rangeBuxTimeLimits7.TimeLimits(0).time = 36000
        rangeBuxTimeLimits7.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits7.TimeLimits(1).current = 700.14
        rangeBuxTimeLimits7.TimeLimits(1).time = 3600
        rangeBuxTimeLimits7.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(2).current = 1400
        rangeBuxTimeLimits7.TimeLimits(2).time = 2000
        rangeBuxTimeLimits7.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(3).current = 2100
        rangeBuxTimeLimits7.TimeLimits(3).time = 1200
        rangeBuxTimeLimits7.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Example at 2450 A: the 2100–2800 A segment runs 1200 → 300, a slope of about −1.2857,
        ' giving 1200 − 1.2857 × 350 = 750 s.
        rangeBuxTimeLimits7.TimeLimits(4).current = 2800
        rangeBuxTimeLimits7.TimeLimits(4).time = 300
        rangeBuxTimeLimits7.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Slot 3 is the curve GetRealBuxGenerationTime uses for EXT_7000A_.
        BuxTimeDetails110V(3) = rangeBuxTimeLimits7.Clone

    End Sub

    ''' <summary>
    ''' Same slot order as the 110 V table, with more points reaching the higher currents.
    ''' </summary>
    Sub InitializeBuxRangeDetails230V()

        Dim rangeBuxTimeLimits As struct_BuxTimeLimits

        'EXT_2000A = 0

        ReDim rangeBuxTimeLimits.TimeLimits(3)
        ' Example for this slot at 750 A: slope −3000 / 499.9 = −6.0012, giving 3600 − 6.0012 ×
        ' 249.9 = 2100.3 s.
        rangeBuxTimeLimits.TimeLimits(0).current = 500
        rangeBuxTimeLimits.TimeLimits(0).time = 36000
        rangeBuxTimeLimits.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits.TimeLimits(1).time = 3600
        rangeBuxTimeLimits.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits.TimeLimits(2).current = 1000
        rangeBuxTimeLimits.TimeLimits(2).time = 600
        rangeBuxTimeLimits.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 1000 to 2000 A segment falls 575 s, a slope of −0.575, so 1500 A returns 600 − 0.575
        ' × 500 = 312.5 s.
        rangeBuxTimeLimits.TimeLimits(3).current = 2000
        rangeBuxTimeLimits.TimeLimits(3).time = 25
        rangeBuxTimeLimits.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' On 230 V, slot 0 serves EXT_2000A_ and every BUX type not listed in the Select.
        BuxTimeDetails230V(0) = rangeBuxTimeLimits.Clone

        'EXT_3000A = N(EXT_2000A)

        Dim rangeBuxTimeLimits2 As struct_BuxTimeLimits

        ' Example for this slot at 2200 A: 300 − 0.36 × 200 = 228 s.
        ReDim rangeBuxTimeLimits2.TimeLimits(6)
        rangeBuxTimeLimits2.TimeLimits(0).current = 500
        rangeBuxTimeLimits2.TimeLimits(0).time = 36000
        rangeBuxTimeLimits2.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits2.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits2.TimeLimits(1).time = 3600
        rangeBuxTimeLimits2.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits2.TimeLimits(2).current = 1000
        ' As on 110 V, the 500.1 to 1000 A band holds 3600 s flat.
        rangeBuxTimeLimits2.TimeLimits(2).time = 3600
        rangeBuxTimeLimits2.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits2.TimeLimits(3).current = 1500
        rangeBuxTimeLimits2.TimeLimits(3).time = 1200
        rangeBuxTimeLimits2.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits2.TimeLimits(4).current = 2000
        rangeBuxTimeLimits2.TimeLimits(4).time = 300
        rangeBuxTimeLimits2.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits2.TimeLimits(5).current = 2500
        rangeBuxTimeLimits2.TimeLimits(5).time = 120
        rangeBuxTimeLimits2.TimeLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 2500 to 3000 A segment falls 60, a slope of −0.12, so 2750 A returns 90 s.
        rangeBuxTimeLimits2.TimeLimits(6).current = 3000
        rangeBuxTimeLimits2.TimeLimits(6).time = 60
        rangeBuxTimeLimits2.TimeLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        BuxTimeDetails230V(1) = rangeBuxTimeLimits2.Clone


        'EXT_5000A = N(EXT_3000A)

        Dim rangeBuxTimeLimits5 As struct_BuxTimeLimits
        ' The top point is 5000 A. The _2 and _4 variants multiply current before reading this
        ' curve, so 2500 A and 1250 A of their current reach this top point.
        ReDim rangeBuxTimeLimits5.TimeLimits(8)
        rangeBuxTimeLimits5.TimeLimits(0).current = 500
        rangeBuxTimeLimits5.TimeLimits(0).time = 36000
        rangeBuxTimeLimits5.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits5.TimeLimits(1).current = 500.1
        rangeBuxTimeLimits5.TimeLimits(1).time = 3600
        rangeBuxTimeLimits5.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(2).current = 1000
        ' At 1000 A this curve gives 2000 s, against 3600 s on the 3000 A curve.
        rangeBuxTimeLimits5.TimeLimits(2).time = 2000
        rangeBuxTimeLimits5.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(3).current = 1500
        rangeBuxTimeLimits5.TimeLimits(3).time = 1200
        rangeBuxTimeLimits5.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(4).current = 2000
        rangeBuxTimeLimits5.TimeLimits(4).time = 300
        rangeBuxTimeLimits5.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(5).current = 2500
        rangeBuxTimeLimits5.TimeLimits(5).time = 120
        rangeBuxTimeLimits5.TimeLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(6).current = 3000
        rangeBuxTimeLimits5.TimeLimits(6).time = 30
        rangeBuxTimeLimits5.TimeLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 3000 to 4000 A segment falls 10 s, a slope of −0.01, so 3500 A returns 25 s. The
        ' 4000 to 5000 A segment falls another 10, so 4500 A returns 15 s.
        rangeBuxTimeLimits5.TimeLimits(7).current = 4000
        rangeBuxTimeLimits5.TimeLimits(7).time = 20
        rangeBuxTimeLimits5.TimeLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits5.TimeLimits(8).current = 5000
        rangeBuxTimeLimits5.TimeLimits(8).time = 10
        rangeBuxTimeLimits5.TimeLimits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Slot 2 holds nine points, as does slot 3. These are the longest BUX curves in either
        ' table.
        BuxTimeDetails230V(2) = rangeBuxTimeLimits5.Clone

        'EXT_7000A = N(EXT_5000_230V)

        Dim rangeBuxTimeLimits7 As struct_BuxTimeLimits
        ' Currents are the 230 V EXT_5000A_ curve times 1.4, from 700 up to 7000, with the same
        ' times.
        ReDim rangeBuxTimeLimits7.TimeLimits(8)
        rangeBuxTimeLimits7.TimeLimits(0).current = 700
        rangeBuxTimeLimits7.TimeLimits(0).time = 36000
        rangeBuxTimeLimits7.TimeLimits(0).mode = enumLIMITS_MODE.LIMIT_

        rangeBuxTimeLimits7.TimeLimits(1).current = 700.14
        rangeBuxTimeLimits7.TimeLimits(1).time = 3600
        rangeBuxTimeLimits7.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(2).current = 1400
        rangeBuxTimeLimits7.TimeLimits(2).time = 2000
        rangeBuxTimeLimits7.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(3).current = 2100
        rangeBuxTimeLimits7.TimeLimits(3).time = 1200
        rangeBuxTimeLimits7.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(4).current = 2800
        rangeBuxTimeLimits7.TimeLimits(4).time = 300
        rangeBuxTimeLimits7.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(5).current = 3500
        rangeBuxTimeLimits7.TimeLimits(5).time = 120
        rangeBuxTimeLimits7.TimeLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(6).current = 4200
        rangeBuxTimeLimits7.TimeLimits(6).time = 30
        rangeBuxTimeLimits7.TimeLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeBuxTimeLimits7.TimeLimits(7).current = 5600
        rangeBuxTimeLimits7.TimeLimits(7).time = 20
        rangeBuxTimeLimits7.TimeLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 5600 to 7000 A segment falls 10 s over 1400 A, a slope of about −0.00714, so 6300 A
        ' returns 15 s.
        rangeBuxTimeLimits7.TimeLimits(8).current = 7000
        rangeBuxTimeLimits7.TimeLimits(8).time = 10
        rangeBuxTimeLimits7.TimeLimits(8).mode = enumLIMITS_MODE.INTERPOLATE_

        ' All four 230 V slots start with a LIMIT_ point, at 500 A or 700 A, which holds 36000.
        BuxTimeDetails230V(3) = rangeBuxTimeLimits7.Clone


    End Sub


    ''' <summary>
    ''' The curve is chosen by mains and by g_EnvironmentPref.HW_ExtBUXType, not by an argument. Any
    ''' unlisted BUX type uses slot 0. Above the last current, the last segment's slope is
    ''' continued.
    ''' </summary>
    Public Function GetRealBuxGenerationTime(ByVal current As Double) As Double

        Dim i As Integer
        Dim curveslope As Double
        Dim rangeBuxTimeLimits As struct_BuxTimeLimits

        Dim PBuxTimeDetails() As Object


        If g_EnvironmentPref.DIAG_V_Voltage < 220 Then
            ' Uses the same strict threshold as GetMaxOutput, so exactly 220 selects the 230 V
            ' curves. The shallow copy still reads the stored curves in place.
            PBuxTimeDetails = BuxTimeDetails110V.Clone
        Else
            PBuxTimeDetails = BuxTimeDetails230V.Clone
        End If

        ' HW_ExtBUXType is compared with RANGE_OUTPUTS values. These are the same members
        ' GetMaxOutput uses for the EXT amplitude curves.
        Select Case g_EnvironmentPref.HW_ExtBUXType


            Case CommonEnums.RANGE_OUTPUTS.EXT_2000A_
                ' EXT_2000A_ reads slot 0, the same slot the Case Else falls back to.
                rangeBuxTimeLimits = PBuxTimeDetails(0)
            Case CommonEnums.RANGE_OUTPUTS.EXT_3000A_
                rangeBuxTimeLimits = PBuxTimeDetails(1)
            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_
                rangeBuxTimeLimits = PBuxTimeDetails(2)

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_2
                ' current is passed ByVal, so the scaling in this Case changes only the local copy
                ' that the loop reads.
                rangeBuxTimeLimits = PBuxTimeDetails(2)
                ' Reads the 5000 A curve at twice the passed current. Example on 230 V: 2000 A
                ' becomes 4000 A, giving 20 s.
                current *= 2

            Case CommonEnums.RANGE_OUTPUTS.EXT_5000A_4
                rangeBuxTimeLimits = PBuxTimeDetails(2)
                ' Reads the 5000 A curve at four times the passed current. Example on 230 V: 1000
                ' A becomes 4000 A, giving 20 s.
                current *= 4

            Case CommonEnums.RANGE_OUTPUTS.EXT_7000A_
                ' EXT_7000A_ reads slot 3, whose currents are the 5000 A curve times 1.4.
                rangeBuxTimeLimits = PBuxTimeDetails(3)

            Case Else
                rangeBuxTimeLimits = PBuxTimeDetails(0)

        End Select
        For i = 1 To rangeBuxTimeLimits.TimeLimits.Length - 1
            ' At a breakpoint current exactly, the loop stops there. On 230 V, 1000 A returns 600
            ' s from slot 0.
            If current <= rangeBuxTimeLimits.TimeLimits(i).current Then

                Select Case rangeBuxTimeLimits.TimeLimits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        curveslope = (rangeBuxTimeLimits.TimeLimits(i).time - rangeBuxTimeLimits.TimeLimits(i - 1).time) / (rangeBuxTimeLimits.TimeLimits(i).current - rangeBuxTimeLimits.TimeLimits(i - 1).current)
                        Return rangeBuxTimeLimits.TimeLimits(i - 1).time + curveslope * (current - rangeBuxTimeLimits.TimeLimits(i - 1).current)
                    Case enumLIMITS_MODE.LIMIT_
                        ' In every BUX curve only the first point is LIMIT_. This branch therefore
                        ' returns the second point's time, 3600 s, for any current up to that
                        ' second point.
                        Return rangeBuxTimeLimits.TimeLimits(i).time

                End Select


            End If
        Next

        ' Requires at least two points, because the extrapolation reads point i-1.
        i = rangeBuxTimeLimits.TimeLimits.Length - 1
        ' Uses the last two points of the slot picked above, with current already scaled for _2
        ' and _4. On 230 V, EXT_5000A_2 at 2750 A reads 5500 A and returns 20 − 0.01 × 1500 = 5 s.
        curveslope = (rangeBuxTimeLimits.TimeLimits(i).time - rangeBuxTimeLimits.TimeLimits(i - 1).time) / (rangeBuxTimeLimits.TimeLimits(i).current - rangeBuxTimeLimits.TimeLimits(i - 1).current)
        Return rangeBuxTimeLimits.TimeLimits(i - 1).time + curveslope * (current - rangeBuxTimeLimits.TimeLimits(i - 1).current)

    End Function
    ''' <summary>
    ''' Currents must stay ascending. Time falls steeply, from 900 at 16.8 to 3 at 48.
    ''' </summary>
    Sub InitializeMagnetoRangeCurve()

        Dim rangeMagnetoLimits As struct_MagnetoLimits

        ' Six points, indexes 0 to 5, all INTERPOLATE_.
        ReDim rangeMagnetoLimits.TimeLimits(5)
        rangeMagnetoLimits.TimeLimits(0).current = 16.8
        rangeMagnetoLimits.TimeLimits(0).time = 900
        rangeMagnetoLimits.TimeLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoLimits.TimeLimits(1).current = 18
        ' The 16.8 to 18 segment falls 750 over 1.2, a slope of −625, the steepest on the curve.
        ' 17.4 returns 900 − 625 × 0.6 = 525.
        rangeMagnetoLimits.TimeLimits(1).time = 150
        rangeMagnetoLimits.TimeLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoLimits.TimeLimits(2).current = 21.12
        rangeMagnetoLimits.TimeLimits(2).time = 50
        rangeMagnetoLimits.TimeLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 21.12 to 24 segment falls 25 over 2.88, a slope of about −8.68, so 22.56 returns
        ' 37.5.
        rangeMagnetoLimits.TimeLimits(3).current = 24
        rangeMagnetoLimits.TimeLimits(3).time = 25
        rangeMagnetoLimits.TimeLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 24 to 32 segment falls 15, a slope of −1.875, so 28 returns 17.5.
        rangeMagnetoLimits.TimeLimits(4).current = 32
        rangeMagnetoLimits.TimeLimits(4).time = 10
        rangeMagnetoLimits.TimeLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 32 to 48 segment falls 7, a slope of −0.4375. GetRealMagnetoTime continues it above
        ' 48, so 52 returns 3 − 0.4375 × 4 = 1.25.
        rangeMagnetoLimits.TimeLimits(5).current = 48
        rangeMagnetoLimits.TimeLimits(5).time = 3
        rangeMagnetoLimits.TimeLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        ' Clone gives the slot its own copy of the six points.
        MagnetoRangeDetails(0) = rangeMagnetoLimits.Clone


    End Sub

    ''' <summary>
    ''' Example at 20 A: 150 − 32.05 × 2 = 85.9. Below 16.8 the first segment is extrapolated, so 16
    ''' A gives 900 + 625 × 0.8 = 1400.
    ''' </summary>
    Public Function GetRealMagnetoTime(ByVal current As Double) As Double
        Dim i As Integer
        Dim curveslope As Double

        ' With no type given, the variable takes Clone's Object type, so the (0) index below is
        ' resolved at run time.
        Dim PMagnetoRangeDetails = MagnetoRangeDetails.Clone

        ' Unboxes a copy of the stored structure. Its TimeLimits field refers to the same array
        ' the Initialize sub stored.
        Dim rangeMagnetoTimeLimits As struct_MagnetoLimits = PMagnetoRangeDetails(0)


        For i = 1 To rangeMagnetoTimeLimits.TimeLimits.Length - 1
            ' At exactly 18 the loop stops at point 1 and returns 150.
            If current <= rangeMagnetoTimeLimits.TimeLimits(i).current Then

                Select Case rangeMagnetoTimeLimits.TimeLimits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        curveslope = (rangeMagnetoTimeLimits.TimeLimits(i).time - rangeMagnetoTimeLimits.TimeLimits(i - 1).time) / (rangeMagnetoTimeLimits.TimeLimits(i).current - rangeMagnetoTimeLimits.TimeLimits(i - 1).current)
                        Return rangeMagnetoTimeLimits.TimeLimits(i - 1).time + curveslope * (current - rangeMagnetoTimeLimits.TimeLimits(i - 1).current)
                    Case enumLIMITS_MODE.LIMIT_
                        Return rangeMagnetoTimeLimits.TimeLimits(i).time

                End Select


            End If
        Next

        ' Only currents above 48 reach this step.
        i = rangeMagnetoTimeLimits.TimeLimits.Length - 1
        curveslope = (rangeMagnetoTimeLimits.TimeLimits(i).time - rangeMagnetoTimeLimits.TimeLimits(i - 1).time) / (rangeMagnetoTimeLimits.TimeLimits(i).current - rangeMagnetoTimeLimits.TimeLimits(i - 1).current)
        Return rangeMagnetoTimeLimits.TimeLimits(i - 1).time + curveslope * (current - rangeMagnetoTimeLimits.TimeLimits(i - 1).current)

    End Function

    ''' <summary>
    ''' Factor 1 at 23 degrees. Temperatures must stay ascending.
    ''' </summary>
    Sub InitializeMagnetoRangeKCurve()

        Dim rangeMagnetoKLimits As struct_MagnetoKLimits

        ' Eight points, indexes 0 to 7, all INTERPOLATE_.
        ReDim rangeMagnetoKLimits.KLimits(7)
        rangeMagnetoKLimits.KLimits(0).temperature = -5
        rangeMagnetoKLimits.KLimits(0).k = 0.87
        rangeMagnetoKLimits.KLimits(0).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoKLimits.KLimits(1).temperature = 0
        rangeMagnetoKLimits.KLimits(1).k = 0.9
        rangeMagnetoKLimits.KLimits(1).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 10 to 23 segment rises 0.05 over 13, a slope of about 0.003846, so 15 returns about
        ' 0.969.
        rangeMagnetoKLimits.KLimits(2).temperature = 10
        rangeMagnetoKLimits.KLimits(2).k = 0.95
        rangeMagnetoKLimits.KLimits(2).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoKLimits.KLimits(3).temperature = 23
        rangeMagnetoKLimits.KLimits(3).k = 1
        rangeMagnetoKLimits.KLimits(3).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 23 to 30 segment rises 0.04 over 7, a slope of about 0.005714, so 26.5 returns 1.02.
        rangeMagnetoKLimits.KLimits(4).temperature = 30
        rangeMagnetoKLimits.KLimits(4).k = 1.04
        rangeMagnetoKLimits.KLimits(4).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoKLimits.KLimits(5).temperature = 40
        rangeMagnetoKLimits.KLimits(5).k = 1.1
        rangeMagnetoKLimits.KLimits(5).mode = enumLIMITS_MODE.INTERPOLATE_

        rangeMagnetoKLimits.KLimits(6).temperature = 50
        rangeMagnetoKLimits.KLimits(6).k = 1.15
        rangeMagnetoKLimits.KLimits(6).mode = enumLIMITS_MODE.INTERPOLATE_

        ' The 50 to 60 segment rises 0.05, a slope of 0.005. This is the slope continued above 60.
        rangeMagnetoKLimits.KLimits(7).temperature = 60
        rangeMagnetoKLimits.KLimits(7).k = 1.2
        rangeMagnetoKLimits.KLimits(7).mode = enumLIMITS_MODE.INTERPOLATE_

        MagnetoRangeKDetails(0) = rangeMagnetoKLimits.Clone


    End Sub

    ''' <summary>
    ''' Example at 35: 1.04 + 0.006 × 5 = 1.07. Both ends are extrapolated, so 70 gives 1.25 and −15
    ''' gives 0.81.
    ''' </summary>
    Public Function GetRealMagnetoK(ByVal temperature As Double) As Double
        Dim i As Integer
        Dim curveslope As Double

        ' As in GetRealMagnetoTime, the untyped copy is an Object, so indexing it is resolved at
        ' run time.
        Dim PMagnetoRangeKDetails = MagnetoRangeKDetails.Clone

        Dim rangeMagnetoKLimits As struct_MagnetoKLimits = PMagnetoRangeKDetails(0)

        For i = 1 To rangeMagnetoKLimits.KLimits.Length - 1
            ' At exactly 23 the loop stops at point 3 and returns 1.
            If temperature <= rangeMagnetoKLimits.KLimits(i).temperature Then

                Select Case rangeMagnetoKLimits.KLimits(i - 1).mode
                    Case enumLIMITS_MODE.INTERPOLATE_
                        curveslope = (rangeMagnetoKLimits.KLimits(i).k - rangeMagnetoKLimits.KLimits(i - 1).k) / (rangeMagnetoKLimits.KLimits(i).temperature - rangeMagnetoKLimits.KLimits(i - 1).temperature)
                        Return rangeMagnetoKLimits.KLimits(i - 1).k + curveslope * (temperature - rangeMagnetoKLimits.KLimits(i - 1).temperature)
                    Case enumLIMITS_MODE.LIMIT_
                        Return rangeMagnetoKLimits.KLimits(i).k

                End Select


            End If
        Next

        ' Only temperatures above 60 reach this step.
        i = rangeMagnetoKLimits.KLimits.Length - 1
        curveslope = (rangeMagnetoKLimits.KLimits(i).k - rangeMagnetoKLimits.KLimits(i - 1).k) / (rangeMagnetoKLimits.KLimits(i).temperature - rangeMagnetoKLimits.KLimits(i - 1).temperature)
        Return rangeMagnetoKLimits.KLimits(i - 1).k + curveslope * (temperature - rangeMagnetoKLimits.KLimits(i - 1).temperature)

    End Function

    ''' <summary>
    ''' Holds only Doubles, so Clone gives the same result as a plain assignment.
    ''' </summary>
    Public Structure struct_INPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Dim inside a Structure declares a public field, so these three are as reachable as the
        ''' members declared Public.
        ''' </summary>
        Dim noiseThreshold As Double
        Dim signalThreshold As Double
        Dim max As Double

        ''' <summary>
        ''' Returns the copy boxed as Object. A caller converts it back to the structure type.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_INPUTDETAILS
            _to_return_.max = max
            _to_return_.noiseThreshold = noiseThreshold
            _to_return_.signalThreshold = signalThreshold
            Return _to_return_
        End Function
    End Structure

    ''' <summary>
    ''' Has no Clone. Assignment copies all four inputs because each member is a structure of
    ''' Doubles.
    ''' </summary>
    Public Structure struct_Inputs
        ''' <summary>
        ''' Four struct_INPUTDETAILS fields held by value, so a struct_Inputs copy duplicates all of
        ''' them.
        ''' </summary>
        Public _10VInput As struct_INPUTDETAILS
        Public _10AInput As struct_INPUTDETAILS
        Public _3VInput As struct_INPUTDETAILS
        Public _300VInput As struct_INPUTDETAILS
    End Structure

    ''' <summary>
    ''' Clone requires CurveLimits to be set. On a default instance it is Nothing, and calling Clone
    ''' on it throws.
    ''' </summary>
    Public Structure struct_BUX_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' This field is Nothing on a default instance. The Initialize subs assign it with New and
        ''' ReDim before Clone is called.
        ''' </summary>
        Public CurveLimits() As struct_CURVE_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_BUX_OUTPUTDETAILS

            ' The curve elements are themselves structures, since fields are written directly
            ' after ReDim. Array Clone therefore copies their values, and the copy shares nothing
            ' with the source.
            _to_return_.CurveLimits = CurveLimits.Clone

            ' The return boxes the new structure as Object, which is the form the tables' Object
            ' slots store.
            Return _to_return_

        End Function

    End Structure


    ''' <summary>
    ''' All four arrays and CurveLimits must be set before Clone, because each is cloned without a
    ''' check.
    ''' </summary>
    Public Structure struct_HIGHVAC12KV_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Layout of the TD_12KV_ entry. Both Initialize subs size its four tier arrays to one
        ''' element.
        ''' </summary>
        Public CurveLimits() As struct_CURVE_LIMITS
        Public maxI() As Double
        Public maxVA() As Double
        Public maxtime() As Double
        Public recoverytime() As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_HIGHVAC12KV_OUTPUTDETAILS
            _to_return_.CurveLimits = CurveLimits.Clone

            ' Double is a value type, so Clone of each Double array gives an array independent of
            ' the source.
            _to_return_.maxVA = maxVA.Clone
            _to_return_.maxtime = maxtime.Clone
            _to_return_.maxI = maxI.Clone
            _to_return_.recoverytime = recoverytime.Clone
            Return _to_return_

        End Function
    End Structure

    ''' <summary>
    ''' Same layout as the 12 kV type. The tier arrays are parallel and indexed together.
    ''' </summary>
    Public Structure struct_HIGHVAC_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Used for AC_2kV_, AC_1kV_ and AC_500V_, whose tier arrays hold three elements each.
        ''' </summary>
        Public CurveLimits() As struct_CURVE_LIMITS
        Public maxI() As Double
        Public maxVA() As Double
        Public maxtime() As Double
        Public recoverytime() As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_HIGHVAC_OUTPUTDETAILS
            ' CurveLimits is copied first. If any of the five arrays is Nothing, Clone stops at
            ' that step with a NullReferenceException.
            _to_return_.CurveLimits = CurveLimits.Clone

            _to_return_.maxVA = maxVA.Clone
            _to_return_.maxtime = maxtime.Clone
            _to_return_.maxI = maxI.Clone
            _to_return_.recoverytime = recoverytime.Clone
            Return _to_return_

        End Function
    End Structure


    ''' <summary>
    ''' Only CurveLimits is a reference, and Clone copies it. The other fields are Doubles.
    ''' </summary>
    Public Structure struct_HIGHIAC_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Used for AC_800A_ to AC_100A_. All five ranges carry the same curve within each mains
        ''' table.
        ''' </summary>
        Public CurveLimits() As struct_CURVE_LIMITS
        Public maxVA As Double
        Public maxtime As Double
        Public dutyON As Double
        Public dutyOFF As Double

        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_HIGHIAC_OUTPUTDETAILS
            _to_return_.maxVA = maxVA
            _to_return_.CurveLimits = CurveLimits.Clone
            _to_return_.maxtime = maxtime
            _to_return_.dutyOFF = dutyOFF
            _to_return_.dutyON = dutyON
            Return _to_return_

        End Function
    End Structure


    ''' <summary>
    ''' Has no arrays, so Clone equals a plain copy.
    ''' </summary>
    Public Structure struct_HIGHICC_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Used for DC_400A_ to DC_100A_.
        ''' </summary>
        Public ICC As Double
        Public maxW As Double
        Public maxtime As Double

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_HIGHICC_OUTPUTDETAILS

            _to_return_.maxW = maxW
            _to_return_.ICC = ICC
            _to_return_.maxtime = maxtime


            ' Returned boxed, like the result of every Clone in this module.
            Return _to_return_
        End Function
    End Structure

    ''' <summary>
    ''' maxV and maxVA are plain Doubles. Only CurveLimits needs the copy.
    ''' </summary>
    Public Structure struct_LOWIAC_OUTPUTDETAILS
        Implements ICloneable

        ''' <summary>
        ''' Used for AC_6A_ and AC_6A_V140_. maxVA over maxV gives the current each allows.
        ''' </summary>
        Public CurveLimits() As struct_CURVE_LIMITS
        Public maxV As Double
        Public maxVA As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_LOWIAC_OUTPUTDETAILS
            _to_return_.maxVA = maxVA
            _to_return_.CurveLimits = CurveLimits.Clone
            _to_return_.maxV = maxV
            Return _to_return_
        End Function
    End Structure

    ''' <summary>
    ''' Curve type for AC_140V_ and AC_70V_. Clone copies maxVA and gives the copy its own
    ''' CurveLimits array, which must not be Nothing.
    ''' </summary>
    Public Structure struct_LOWVAC_OUTPUTDETAILS
        Implements ICloneable

        Public CurveLimits() As struct_CURVE_LIMITS
        Public maxVA As Double
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim _to_return_ As struct_LOWVAC_OUTPUTDETAILS
            _to_return_.maxVA = maxVA
            _to_return_.CurveLimits = CurveLimits.Clone
            Return _to_return_
        End Function
    End Structure


    ''' <summary>
    ''' Used for DC_6A_. It holds three Doubles, so Clone is a field-by-field copy returned boxed.
    ''' </summary>
    Public Structure struct_LOWICC_OUTPUTDETAILS
        Implements ICloneable

        Public ICC As Double
        Public maxV As Double
        Public maxW As Double

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_LOWICC_OUTPUTDETAILS

            _to_return_.maxW = maxW
            _to_return_.ICC = ICC
            _to_return_.maxV = maxV

            Return _to_return_
        End Function
    End Structure

    ''' <summary>
    ''' One reactor breakpoint. voltage is the x value the lookup searches, inductance is the
    ''' result, and mode governs the segment that starts at this point.
    ''' </summary>
    Public Structure struct_REACTOR_LIMITS
        Dim inductance As Double
        Dim voltage As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' ReactorLimits must be set before Clone. The elements are structures, so the cloned array is
    ''' independent.
    ''' </summary>
    Public Structure struct_ReactorInductance
        Implements ICloneable

        ''' <summary>
        ''' This field is Nothing on a default instance. InitializeReactorInductanceCurve sizes it
        ''' with ReDim.
        ''' </summary>
        Public ReactorLimits() As struct_REACTOR_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_ReactorInductance

            ' CType turns the Object that Clone returns back into the typed array.
            _to_return_.ReactorLimits = CType(ReactorLimits.Clone, struct_REACTOR_LIMITS())

            Return _to_return_
        End Function

    End Structure

    ''' <summary>
    ''' One diode breakpoint. current is the x value, voltagedrop is the result, and mode governs
    ''' the segment above this point.
    ''' </summary>
    Public Structure struct_DIODE_LIMITS
        Dim voltagedrop As Double
        Dim current As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' CurrentLimits must be set before Clone.
    ''' </summary>
    Public Structure struct_DiodesVoltageDrop
        Implements ICloneable

        Public CurrentLimits() As struct_DIODE_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_DiodesVoltageDrop

            ' The CType succeeds because Clone of a struct_DIODE_LIMITS array returns an array of
            ' that same type.
            _to_return_.CurrentLimits = CType(CurrentLimits.Clone, struct_DIODE_LIMITS())

            Return _to_return_
        End Function

    End Structure

    ''' <summary>
    ''' One step-and-touch breakpoint. time is the x value and voltage is the result.
    ''' </summary>
    Public Structure struct_STEPANDTOUCH_LIMITS
        Dim voltage As Double
        Dim time As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' VoltageLimits must be set before Clone. Each standard's array is cloned into its own slot.
    ''' </summary>
    Public Structure struct_StepAndTouchLimits
        Implements ICloneable

        ''' <summary>
        ''' Holds 26, 18 or 11 points, depending on the slot.
        ''' </summary>
        Public VoltageLimits() As struct_STEPANDTOUCH_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_StepAndTouchLimits

            _to_return_.VoltageLimits = CType(VoltageLimits.Clone, struct_STEPANDTOUCH_LIMITS())

            Return _to_return_
        End Function

    End Structure

    ''' <summary>
    ''' A voltage and current pair for one STLG range. It has no arrays, so Clone gives the same
    ''' result as a plain copy.
    ''' </summary>
    Public Structure struct_STEPANDTOUCH_RANGES
        Implements ICloneable

        Public voltage As Double
        Public current As Double

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_STEPANDTOUCH_RANGES
            ' Me refers to the structure whose Clone was called.
            _to_return_.current = Me.current
            _to_return_.voltage = Me.voltage

            Return _to_return_
        End Function

    End Structure

    ''' <summary>
    ''' One BUX breakpoint. current is the x value and time is the result.
    ''' </summary>
    Public Structure struct_BUX_TIMELIMITS
        Dim time As Double
        Dim current As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' TimeLimits must be set before Clone.
    ''' </summary>
    Public Structure struct_BuxTimeLimits
        Implements ICloneable

        ''' <summary>
        ''' Holds 4 to 9 points, depending on the slot and the mains table.
        ''' </summary>
        Public TimeLimits() As struct_BUX_TIMELIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_BuxTimeLimits

            _to_return_.TimeLimits = CType(TimeLimits.Clone, struct_BUX_TIMELIMITS())

            Return _to_return_
        End Function

    End Structure

    ''' <summary>
    ''' One magneto breakpoint. current is the x value and time is the result.
    ''' </summary>
    Public Structure struct_MAGNETO_LIMITS
        Dim time As Double
        Dim current As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' TimeLimits must be set before Clone.
    ''' </summary>
    Public Structure struct_MagnetoLimits
        Implements ICloneable

        Public TimeLimits() As struct_MAGNETO_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_MagnetoLimits

            _to_return_.TimeLimits = CType(TimeLimits.Clone, struct_MAGNETO_LIMITS())

            Return _to_return_
        End Function

    End Structure


    ''' <summary>
    ''' One temperature breakpoint. temperature is the x value and k is the result.
    ''' </summary>
    Public Structure struct_MAGNETO_K_LIMITS
        Dim k As Double
        Dim temperature As Double
        Dim mode As enumLIMITS_MODE
    End Structure

    ''' <summary>
    ''' KLimits must be set before Clone.
    ''' </summary>
    Public Structure struct_MagnetoKLimits
        Implements ICloneable

        ''' <summary>
        ''' Holds eight points once InitializeMagnetoRangeKCurve has run.
        ''' </summary>
        Public KLimits() As struct_MAGNETO_K_LIMITS

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim _to_return_ As struct_MagnetoKLimits

            ' CType restores the typed array from Clone's Object result.
            _to_return_.KLimits = CType(KLimits.Clone, struct_MAGNETO_K_LIMITS())

            Return _to_return_
        End Function

    End Structure

End Module
End Namespace
