' Sets up the automatic tan-delta test control, mostly by choosing the measurement modes and
' nominal values held in m_DummyData for the selected capacitance. SetTestSweepDefault converts
' the capacitance combo index into a capacitance value. It then picks one mode and writes it to
' the single, frequency-sweep and voltage-sweep fields, and where a header record exists it copies
' nominal capacitance and dissipation factor from m_MyData. SetTestSweepLayoutAndData shows or
' hides the voltage, frequency and grid inputs for the checked sweep radio button and loads
' matching test values. Two smaller routines set the nominal-DF label text and enable or disable
' the panel from the file's read-only flag. Every routine pushes its name onto gcNomProc on entry
' and pops it at ExitLine, with a shared GestError-driven handler between.
Imports STSPrint.MDDatabase
Imports STSPrint.structures
Imports DPFormLibraryNS
Imports STSPRO.MD_STSPRO
Imports STSPRO.Combos

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' The choice is a decision table keyed by result type, then capacitance, and for power
    ''' transformers also by m_PTConf.PTType and sometimes m_DummyData.TDTestType. A matched case
    ''' always writes the same mode to SingleMode, FSweepMode and VSweepMode. Any combination that
    ''' no Case matches writes nothing, so the modes and nominals already in m_DummyData stay as
    ''' they were. Nominal values come only from element (0) of the relevant header array, and only
    ''' when that array is not Nothing.
    ''' </summary>
    Private Sub SetTestSweepDefault()
        ' This push must come before On Error so that the Remove at ExitLine always has a matching
        ' entry, on the normal path and when the handler falls through.
        gcNomProc.Add("ucTANDeltaAuto:SetTestSweepDefault")
        On Error GoTo ErrorHandler
        ' TDCapacitance has to be stored before the Select because every inner Select reads it
        ' from m_DummyData, not from the combo.
        m_DummyData.TDCapacitance = GetOutputTDCapacitance(cmbTDCapacitance.SelectedIndex)
        ' GetResultType(m_MyData) picks which device table applies. Any type not named below goes
        ' to the Case Else table at the end.
        Select Case GetResultType(m_MyData)
            Case RESULT_TYPE.VOLTAGE_TRANSFORMER
                Select Case m_DummyData.TDCapacitance
                    Case TDCAPACITANCE.VT_C_
                        m_DummyData.SingleMode = enum_TDMODES.GST_
                        m_DummyData.FSweepMode = enum_TDMODES.GST_
                        m_DummyData.VSweepMode = enum_TDMODES.GST_
                        ' When VT_Header is Nothing the mode is still set, but Cnominal and
                        ' DFNominal keep their previous values. The same guard pattern repeats for
                        ' every header read below.
                        If (Not m_MyData.VT_Header Is Nothing) Then
                            m_DummyData.Cnominal = m_MyData.VT_Header(0).CN1
                            m_DummyData.DFNominal = m_MyData.VT_Header(0).TD1
                        End If
                End Select
            ' Current transformers have two capacitances. C1 gives UST_A_ with CN1/TD1, and C2
            ' gives UST_AB_ with CN2/TD2. Any other capacitance leaves m_DummyData untouched.
            Case RESULT_TYPE.CURRENT_TRANSFORMER
                Select Case m_DummyData.TDCapacitance
                    Case TDCAPACITANCE.CT_C1_
                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                        If (Not m_MyData.CT_Header Is Nothing) Then
                            m_DummyData.Cnominal = m_MyData.CT_Header(0).CN1
                            m_DummyData.DFNominal = m_MyData.CT_Header(0).TD1
                        End If
                    Case TDCAPACITANCE.CT_C2_
                        m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                        If (Not m_MyData.CT_Header Is Nothing) Then
                            m_DummyData.Cnominal = m_MyData.CT_Header(0).CN2
                            m_DummyData.DFNominal = m_MyData.CT_Header(0).TD2
                        End If
                End Select
            ' The reactor sets only the mode. No header is read, so Cnominal and DFNominal keep
            ' whatever they held before this call.
            Case RESULT_TYPE.REACTOR
                Select Case m_DummyData.TDCapacitance
                    Case TDCAPACITANCE.REACT_C_
                        m_DummyData.SingleMode = enum_TDMODES.GST_G_AB_
                        m_DummyData.FSweepMode = enum_TDMODES.GST_G_AB_
                        m_DummyData.VSweepMode = enum_TDMODES.GST_G_AB_
                End Select
            ' For power transformers the same capacitance can map to different modes depending on
            ' PTType. For example, PT_WINDING_CH_ gives GST_G_AB_ on THREEWINDING_, GST_G_A_ on
            ' TWOWINDING_ and AUTOTRASFO3WIND_, and GST_ on AUTOTRASFO2WIND_. A PTType outside
            ' these four writes nothing.
            Case RESULT_TYPE.POWER_TRANSFORMER
                Select Case m_PTConf.PTType
                    Case PT_TYPES.THREEWINDING_
                        Select Case m_DummyData.TDCapacitance
                            Case TDCAPACITANCE.PT_BUSHING_C1_
                                m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                ' Bushing nominals are not read from PT_Header here. The mode is
                                ' assigned first and GetNominalValuesBushingC1 is then called to
                                ' fill the nominals.
                                GetNominalValuesBushingC1()
                            Case TDCAPACITANCE.PT_BUSHING_C2_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                ' As with C1, the mode is set before GetNominalValuesBushingC2 is
                                ' called.
                                GetNominalValuesBushingC2()
                            Case TDCAPACITANCE.PT_WINDING_CH_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_AB_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVGND
                                End If
                            ' On this winding type both HV and LV test types give UST_A_. Because
                            ' the header block sits after the inner Select, CNHVLV/TDNHVLV are
                            ' copied even when the test type matches neither case and the modes
                            ' stay unchanged.
                            Case TDCAPACITANCE.PT_WINDING_CHL_
                                Select Case m_DummyData.TDTestType
                                    Case TDTESTTYPE.PT_HV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                    Case TDTESTTYPE.PT_LV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                End Select
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVLV
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVLV
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CHT_
                                ' Only PT_HV_WINDING_ and PT_T_WINDING_ are matched here. A PT_LV_WINDING_ test on this
                                ' capacitance keeps its earlier modes.
                                Select Case m_DummyData.TDTestType
                                    Case TDTESTTYPE.PT_HV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_B_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_B_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_B_
                                    Case TDTESTTYPE.PT_T_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_B_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_B_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_B_
                                End Select
                                ' The nominal copy runs outside the test-type Select, so a
                                ' PT_LV_WINDING_ test on this capacitance still receives
                                ' CNHVT/TDNHVT.
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVT
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVT
                                End If
                            ' In the three-winding table, combined capacitances follow a fixed
                            ' pattern and copy no nominal. A two-part name that includes the
                            ' single-winding-to-ground term (CH_CHL, CL_CHL, CT_CLT) gives
                            ' GST_G_B_, and CH_CHT, CL_CLT, CT_CHT give GST_G_A_. The three-part
                            ' names give GST_, and the inter-winding pairs (CHL_CHT, CHL_CLT,
                            ' CHT_CLT) give UST_AB_.
                            Case TDCAPACITANCE.PT_WINDING_CH_CHL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_B_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_B_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_B_
                            Case TDCAPACITANCE.PT_WINDING_CH_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                            Case TDCAPACITANCE.PT_WINDING_CH_CHL_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                            Case TDCAPACITANCE.PT_WINDING_CHL_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                            Case TDCAPACITANCE.PT_WINDING_CLT_
                                ' For this capacitance the mode depends on the test type: PT_LV_WINDING_
                                ' gives UST_B_ and PT_T_WINDING_ gives UST_A_.
                                Select Case m_DummyData.TDTestType
                                    Case TDTESTTYPE.PT_LV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_B_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_B_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_B_
                                    Case TDTESTTYPE.PT_T_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                End Select
                                ' CNLVT/TDNLVT are copied for any test type, including one that
                                ' matched neither Case above.
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNLVT
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNLVT
                                End If
                            ' Each single winding-to-ground capacitance here (CH, CL, CT) uses
                            ' GST_G_AB_ and reads its nominal from the matching *GND header
                            ' fields.
                            Case TDCAPACITANCE.PT_WINDING_CL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_AB_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNLVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNLVGND
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CL_CHL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_B_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_B_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_B_
                            Case TDCAPACITANCE.PT_WINDING_CL_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                            Case TDCAPACITANCE.PT_WINDING_CL_CHL_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                            Case TDCAPACITANCE.PT_WINDING_CHL_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                            ' This follows the same pattern as CH and CL above, using the
                            ' tertiary-to-ground header fields CNTGND/TDNTGND.
                            Case TDCAPACITANCE.PT_WINDING_CT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_AB_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNTGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNTGND
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CT_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_B_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_B_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_B_
                            Case TDCAPACITANCE.PT_WINDING_CT_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                            Case TDCAPACITANCE.PT_WINDING_CHT_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                            Case TDCAPACITANCE.PT_WINDING_CT_CHT_CLT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                        End Select
                    ' The two-winding table has no tertiary entries. Its only combined
                    ' capacitances, CH_CHL and CL_CHL, both give GST_ with no nominal copied.
                    Case PT_TYPES.TWOWINDING_
                        Select Case m_DummyData.TDCapacitance
                            Case TDCAPACITANCE.PT_BUSHING_C1_
                                m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                GetNominalValuesBushingC1()
                            Case TDCAPACITANCE.PT_BUSHING_C2_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                GetNominalValuesBushingC2()
                            ' For this winding type, PT_WINDING_CH_ uses GST_G_A_. The
                            ' three-winding branch above uses GST_G_AB_ for the same
                            ' capacitance.
                            Case TDCAPACITANCE.PT_WINDING_CH_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVGND
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CHL_
                                ' As in the three-winding table, HV and LV both give UST_A_, and
                                ' other test types keep the earlier modes.
                                Select Case m_DummyData.TDTestType
                                    Case TDTESTTYPE.PT_HV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                    Case TDTESTTYPE.PT_LV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                End Select
                                ' This nominal copy runs for any test type because it sits after
                                ' the inner Select.
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVLV
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVLV
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CH_CHL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                            ' CL uses GST_G_A_ here, while the three-winding table uses GST_G_AB_
                            ' for the same capacitance.
                            Case TDCAPACITANCE.PT_WINDING_CL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNLVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNLVGND
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CL_CHL_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                        End Select
                    ' This table covers the AUTOTRASFO3WIND_ winding type. Only the capacitances listed
                    ' here receive defaults for it.
                    Case PT_TYPES.AUTOTRASFO3WIND_
                        Select Case m_DummyData.TDCapacitance
                            Case TDCAPACITANCE.PT_BUSHING_C1_
                                m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                GetNominalValuesBushingC1()
                            Case TDCAPACITANCE.PT_BUSHING_C2_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                GetNominalValuesBushingC2()
                            Case TDCAPACITANCE.PT_WINDING_CH_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVGND
                                End If
                            ' On this winding type CHT gives UST_A_ for both HV and T tests. The
                            ' three-winding table gives UST_B_ for the same pair.
                            Case TDCAPACITANCE.PT_WINDING_CHT_
                                Select Case m_DummyData.TDTestType
                                    Case TDTESTTYPE.PT_HV_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                    Case TDTESTTYPE.PT_T_WINDING_
                                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                End Select
                                ' CNHVT/TDNHVT are copied regardless of whether the test type
                                ' matched.
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVT
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVT
                                End If
                            ' Both combined capacitances in this table, CH_CHT here and CT_CHT
                            ' below, give GST_ and copy no nominal.
                            Case TDCAPACITANCE.PT_WINDING_CH_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                            ' Tertiary to ground uses GST_G_A_ here, while the three-winding table
                            ' uses GST_G_AB_, and it reads CNTGND/TDNTGND.
                            Case TDCAPACITANCE.PT_WINDING_CT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNTGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNTGND
                                End If
                            Case TDCAPACITANCE.PT_WINDING_CT_CHT_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                        End Select
                    ' For the AUTOTRASFO2WIND_ winding type, only the bushings and PT_WINDING_CH_ are matched.
                    Case PT_TYPES.AUTOTRASFO2WIND_
                        Select Case m_DummyData.TDCapacitance
                            Case TDCAPACITANCE.PT_BUSHING_C1_
                                m_DummyData.SingleMode = enum_TDMODES.UST_A_
                                m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                                m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                                GetNominalValuesBushingC1()
                            Case TDCAPACITANCE.PT_BUSHING_C2_
                                m_DummyData.SingleMode = enum_TDMODES.GST_G_A_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_G_A_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_G_A_
                                GetNominalValuesBushingC2()
                            ' Here CH uses plain GST_, unlike every other winding type, but it
                            ' still reads CNHVGND/TDNHVGND.
                            Case TDCAPACITANCE.PT_WINDING_CH_
                                m_DummyData.SingleMode = enum_TDMODES.GST_
                                m_DummyData.FSweepMode = enum_TDMODES.GST_
                                m_DummyData.VSweepMode = enum_TDMODES.GST_
                                If (Not m_MyData.PT_Header Is Nothing) Then
                                    m_DummyData.Cnominal = m_MyData.PT_Header(0).CNHVGND
                                    m_DummyData.DFNominal = m_MyData.PT_Header(0).TDNHVGND
                                End If
                        End Select
                End Select
            ' Circuit breakers map A to UST_A_ with CNA/TDNA and B to UST_AB_ with CNB/TDNB.
            Case RESULT_TYPE.CIRCUIT_BREAKER
                Select Case m_DummyData.TDCapacitance
                    Case TDCAPACITANCE.CB_A_
                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                        If (Not m_MyData.CB_Header Is Nothing) Then
                            m_DummyData.Cnominal = m_MyData.CB_Header(0).CNA
                            m_DummyData.DFNominal = m_MyData.CB_Header(0).TDNA
                        End If
                    Case TDCAPACITANCE.CB_B_
                        m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                        If (Not m_MyData.CB_Header Is Nothing) Then
                            m_DummyData.Cnominal = m_MyData.CB_Header(0).CNB
                            m_DummyData.DFNominal = m_MyData.CB_Header(0).TDNB
                        End If
                End Select
            ' Any other result type reuses the current-transformer capacitance values with the
            ' same modes as the CT branch. It never reads a header, so the nominals are left
            ' unchanged.
            Case Else
                Select Case m_DummyData.TDCapacitance
                    Case TDCAPACITANCE.CT_C1_
                        m_DummyData.SingleMode = enum_TDMODES.UST_A_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_A_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_A_
                    Case TDCAPACITANCE.CT_C2_
                        m_DummyData.SingleMode = enum_TDMODES.UST_AB_
                        m_DummyData.FSweepMode = enum_TDMODES.UST_AB_
                        m_DummyData.VSweepMode = enum_TDMODES.UST_AB_
                End Select
        End Select
        ' On the normal path this jump skips the handler and goes straight to the gcNomProc pop.
        GoTo ExitLine
ErrorHandler:
        ' GestError(False) decides recovery. A return of 1 runs Resume, 2 runs Resume Next, and 0
        ' or any other value drops out of the Select into ExitLine, abandoning the rest of the
        ' routine.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                ' Resume re-executes the very statement that raised the error.
                Resume
            Case 2
                ' Resume Next continues with the statement after the one that failed, so later
                ' assignments can still run.
                Resume Next
            Case 0
        End Select
ExitLine:
        ' This pops the entry pushed on entry, removing the last item by position. The routine
        ' reaches this line both on success and when the handler falls through.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' The radio buttons are tested in order None, Voltage, Frequency, and only the first checked
    ''' one is applied. If none is checked, no visibility changes and LoadTDTestValues is not
    ''' called. The drop-down stays visible in every branch.
    ''' </summary>
    Private Sub SetTestSweepLayoutAndData()
        gcNomProc.Add("ucTANDeltaAuto:SetTestSweepLayout")
        On Error GoTo ErrorHandler
        ' With no sweep, both the fixed voltage and frequency inputs are shown and the grid is
        ' hidden, since no list of values is swept.
        If (rdNone.Checked = True) Then
            cmbSweepMode.Visible = True
            lblVoltage.Visible = True : txtVoltage.Visible = True
            lblFrequency.Visible = True : txtFrequency.Visible = True
            LoadTDTestValues(structures.TDTESTSWEEP.NONE_)
            griValues.Visible = False
        ElseIf (rdVoltage.Checked = True) Then
            cmbSweepMode.Visible = True
            lblVoltage.Visible = False : txtVoltage.Visible = False
            lblFrequency.Visible = True : txtFrequency.Visible = True
            LoadTDTestValues(structures.TDTESTSWEEP.VOLTAGE_)
            griValues.Visible = True
        ElseIf (rdFrequency.Checked = True) Then
            cmbSweepMode.Visible = True
            lblVoltage.Visible = True : txtVoltage.Visible = True
            lblFrequency.Visible = False : txtFrequency.Visible = False
            ' LoadTDTestValues receives the TDTESTSWEEP value that matches the checked button, so
            ' the loaded data agrees with the layout just set.
            LoadTDTestValues(structures.TDTESTSWEEP.FREQUENCY_)
            griValues.Visible = True
        End If
        GoTo ExitLine
ErrorHandler:
        ' This is the same handler pattern as above. Code 0 skips the remaining layout steps and
        ' goes straight to the pop.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitLine:
        ' Pops the gcNomProc entry added at the top of this routine.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Refreshes only the nominal dissipation-factor label, so it can run whenever SwInfo changes.
    ''' </summary>
    Private Sub ChangeUserControlMessages()
        gcNomProc.Add("ucTANDeltaAuto:ChangeUserControlMessages")
        On Error GoTo ErrorHandler
        ' The label is the description GetTDDesc returns for the configured naming, followed by
        ' the suffix "n". A description "X" becomes "Xn".
        lblDFNominal.Text = GetTDDesc(m_MyData.SwInfo.SW_PFNAMING) & "n"
        GoTo ExitLine
ErrorHandler:
        ' On an error the label keeps its previous text unless Resume retries the assignment.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitLine:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Applies the file's read-only state to the whole tan-delta panel in one call.
    ''' </summary>
    Private Sub SetUserControlLayout()
        gcNomProc.Add("ucTANDeltaAuto:SetUserControlLayout")
        On Error GoTo ErrorHandler
        ' The flag is negated, so a read-only file disables the panel's controls and a writable
        ' file enables them.
        EnableControls(PnlTANDelta, Not m_MyData.FileHeader.ReadOnly_)
        GoTo ExitLine
ErrorHandler:
        ' This is the same recovery pattern. With code 0 the panel keeps its previous enabled
        ' state.
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
ExitLine:
        ' Pops the gcNomProc entry added at the start of SetUserControlLayout.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

End Class
