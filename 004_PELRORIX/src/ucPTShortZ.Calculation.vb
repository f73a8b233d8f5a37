Imports STSPrint.structures
Imports STSPrint.CommonEnums

Partial Public Class ucPTShortZ
    Inherits System.Windows.Forms.UserControl


    ' Flag che indica se il controllo è stato caricato


    ' Struttura dati dove sono contenuti i dati del punto di prova



    Public Sub CalculateShortCircuitZ(ByVal sender As Object, ByVal e As EventArgs)


        If m_DummyData.Measures Is Nothing Then
            m_DummyData.CalcMeasures = Nothing
            Exit Sub
        End If

        Dim i As Integer
        Dim x As Integer = 0
        Dim WLoss As Double
        Dim ratio As Double
        Dim Vlowth As Double
        ' -1 marks a phase with no usable measurement. The later tests use > 0, so a measured
        ' Zkcalc of exactly zero also counts as missing and deletes that result.
        Dim Zkcalc_Flap As Double = -1
        Dim Zkcalc_Flab As Double = -1
        Dim Zkcalc_flac As Double = -1
        Dim Zkcalc_fcap As Double = -1
        Dim Zkcalc_fcab As Double = -1
        Dim Zkcalc_fcac As Double = -1
        Dim WLcalc_Flap As Double = -1
        Dim WLcalc_Flab As Double = -1
        Dim WLcalc_flac As Double = -1
        Dim WLcalc_fcap As Double = -1
        Dim WLcalc_fcab As Double = -1
        Dim WLcalc_fcac As Double = -1
        Dim WLoss_3ph As Double


        ' Only measurements completed OK at nominal frequency count. When two measurements share a
        ' type, the later one in the array overwrites the earlier.
        For i = 0 To m_DummyData.Measures.Length() - 1

            If m_DummyData.Measures(i).evaluation.execution = EXECUTION_.EXECUTED_ _
            And m_DummyData.Measures(i).frequency = m_DummyData.NominalFrequency Then

                With m_DummyData.Measures(i)

                    Select Case .meastype

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_
                            Zkcalc_fcap = m_DummyData.Measures(i).Zkcalc
                            WLcalc_fcap = m_DummyData.Measures(i).WattLoss

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_
                            Zkcalc_fcab = m_DummyData.Measures(i).Zkcalc
                            WLcalc_fcab = m_DummyData.Measures(i).WattLoss

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_
                            Zkcalc_fcac = m_DummyData.Measures(i).Zkcalc
                            WLcalc_fcac = m_DummyData.Measures(i).WattLoss

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_
                            Zkcalc_Flap = m_DummyData.Measures(i).Zkcalc
                            WLcalc_Flap = m_DummyData.Measures(i).WattLoss

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_
                            Zkcalc_Flab = m_DummyData.Measures(i).Zkcalc
                            WLcalc_Flab = m_DummyData.Measures(i).WattLoss

                        Case STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_
                            Zkcalc_flac = m_DummyData.Measures(i).Zkcalc
                            WLcalc_flac = m_DummyData.Measures(i).WattLoss

                    End Select

                End With

            End If

        Next


        ' Despite its name, ratio holds the rated power. It divides every percentage below, so a
        ' zero rated power turns them into Infinity or NaN.
        ratio = m_MyData.PT_Header(0).PtConfiguration.NominalPower

        WLoss = 0
        Vlowth = 0

        ' HV_LV and HV_T use the primary voltage, and every other type uses the secondary. A tap
        ' changer counts only when it sits on that side. If both OLTC and DETC qualify, OLTC wins.
        If (m_DummyData.ShortZType = STSPrint.CommonEnums.PTSHORTZ_TYPE.HV_LV_) _
            Or (m_DummyData.ShortZType = STSPrint.CommonEnums.PTSHORTZ_TYPE.HV_T_) Then
            ' Upper voltage

            If m_MyData.PT_Header(0).OLTCpresent = True And m_MyData.PT_Header(0).OLTCside = STSPrint.structures.PT_WINDING_SIDE.HV_ Then

                ' Taps are 1-based, and a tap past the end of the table falls back to the rated
                ' primary voltage. Only the upper bound is checked, so TapPrimary must be at least
                ' 1.
                If ((m_DummyData.TapPrimary - 1) < m_MyData.PT_Header(0).OLTCtaps.Length) Then

                    Vlowth = m_MyData.PT_Header(0).OLTCtaps(m_DummyData.TapPrimary - 1).Voltage

                Else
                    Vlowth = m_MyData.PT_Header(0).PtConfiguration.PrimaryVoltage

                End If

            ElseIf m_MyData.PT_Header(0).DETCpresent = True And m_MyData.PT_Header(0).DETCside = STSPrint.structures.PT_WINDING_SIDE.HV_ Then

                If ((m_DummyData.TapPrimary - 1) < m_MyData.PT_Header(0).DETCtaps.Length) Then

                    Vlowth = m_MyData.PT_Header(0).DETCtaps(m_DummyData.TapPrimary - 1).Voltage

                Else
                    Vlowth = m_MyData.PT_Header(0).PtConfiguration.PrimaryVoltage

                End If

            Else
                Vlowth = m_MyData.PT_Header(0).PtConfiguration.PrimaryVoltage

            End If

        Else
            ' Lower voltage

            If m_MyData.PT_Header(0).OLTCpresent = True And m_MyData.PT_Header(0).OLTCside = STSPrint.structures.PT_WINDING_SIDE.LV_ Then

                ' Same rule as on the primary side: TapSecondary is 1-based, must be at least 1,
                ' and a tap past the table falls back to the rated secondary voltage.
                If ((m_DummyData.TapSecondary - 1) < m_MyData.PT_Header(0).OLTCtaps.Length) Then

                    Vlowth = m_MyData.PT_Header(0).OLTCtaps(m_DummyData.TapSecondary - 1).Voltage

                Else
                    Vlowth = m_MyData.PT_Header(0).PtConfiguration.SecondaryVoltage

                End If

            ElseIf m_MyData.PT_Header(0).DETCpresent = True And m_MyData.PT_Header(0).DETCside = STSPrint.structures.PT_WINDING_SIDE.LV_ Then

                If ((m_DummyData.TapSecondary - 1) < m_MyData.PT_Header(0).DETCtaps.Length) Then

                    Vlowth = m_MyData.PT_Header(0).DETCtaps(m_DummyData.TapSecondary - 1).Voltage

                Else
                    Vlowth = m_MyData.PT_Header(0).PtConfiguration.SecondaryVoltage

                End If

            Else
                Vlowth = m_MyData.PT_Header(0).PtConfiguration.SecondaryVoltage

            End If

        End If

        ' Per Phase A
        If Zkcalc_Flap > 0 Then
            ' WLoss here is the rated single-phase loss, used only for the theoretical reactance.
            ' The Zk100 below is 0.1 × Zkcalc × (ratio / 1000) / (Vlowth / 1000)². Example: Zkcalc
            ' 10, ratio 25000 and Vlowth 20000 give 0.1 × 10 × 25 / 400 = 0.0625. These are
            ' Doubles, so a zero Vlowth or a zero ZkNom100 gives Infinity or NaN rather than an
            ' exception.
            WLoss = m_MyData.PT_Header(0).WLoss1ph

            ' The returned index points into CalcMeasures as it stands now. An existing entry is
            ' reused, so fields not set below keep their earlier values.
            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu1ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = 0.1 * Zkcalc_Flap * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                ' -1 stands in for the root of a negative number, which happens when the rated
                ' loss share exceeds the rated impedance.
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                ' Xk = √(Zk² − Rk²) with Rk% = WLoss / ratio × 100. Example: ZkNom100 10, WLoss
                ' 150 and ratio 25000 give Rk 0.6 and XkNom100 ≈ 9.98.
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLcalc_Flap / ratio) * 100) ^ 2 > (m_DummyData.CalcMeasures(x).Zk100 ^ 2) Then
                ' -1 in both fields marks a reactance that cannot be computed, because the
                ' measured loss share exceeds Zk100.
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                ' The calculated reactance uses the measured loss of this phase, not the rated
                ' one.
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLcalc_Flap / ratio) * 100) ^ 2))
                ' Short circuit reactance deviation with respect to the nominal value espressed in %

                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If



            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_


        Else

            ' Without a valid measurement for this phase, any earlier result of this type is
            ' removed so no stale value remains.
            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_A_)

        End If

        ' Per Phase B
        If Zkcalc_Flab > 0 Then
            WLoss = m_MyData.PT_Header(0).WLoss1ph

            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu1ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = 0.1 * Zkcalc_Flab * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLcalc_Flab / ratio) * 100) ^ 2 > (m_DummyData.CalcMeasures(x).Zk100 ^ 2) Then
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLcalc_Flab / ratio) * 100) ^ 2))

                ' Short circuit reactance deviation with respect to the nominal value espressed in %
                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If


            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_


        Else

            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_B_)

        End If

        ' Per Phase C
        If Zkcalc_flac > 0 Then
            WLoss = m_MyData.PT_Header(0).WLoss1ph

            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu1ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = 0.1 * Zkcalc_flac * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLcalc_flac / ratio) * 100) ^ 2 > (m_DummyData.CalcMeasures(x).Zk100 ^ 2) Then
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLcalc_flac / ratio) * 100) ^ 2))

                ' Short circuit reactance deviation with respect to the nominal value espressed in %
                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If


            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_


        Else

            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.PERPHASE_C_)

        End If


        ' Three Phases
        If Zkcalc_fcap > 0 And Zkcalc_fcab > 0 And Zkcalc_fcac > 0 Then

            ' The calculated reactance uses the average of the three measured losses. The
            ' theoretical reactance uses the rated three-phase loss.
            WLoss_3ph = (WLcalc_fcap + WLcalc_fcab + WLcalc_fcac) / 3

            WLoss = m_MyData.PT_Header(0).WLoss3ph

            ' The 1/60 factor below is 0.1 × 1/3 × 1/2, so the three readings are averaged and
            ' halved before the per-phase scaling. With readings of 10, 10 and 10 and the numbers
            ' above, Zk100 is 0.03125, half the per-phase figure. All three records get identical
            ' values.
            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu3ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = (1 / 60) * (Zkcalc_fcap + Zkcalc_fcab + Zkcalc_fcac) * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLoss_3ph / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).Zk100 ^ 2 Then
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLoss_3ph / ratio) * 100) ^ 2))

                ' Short circuit reactance deviation with respect to the nominal value espressed in %
                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If

            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_

            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu3ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = (1 / 60) * (Zkcalc_fcap + Zkcalc_fcab + Zkcalc_fcac) * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLoss_3ph / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).Zk100 ^ 2 Then
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLoss_3ph / ratio) * 100) ^ 2))
                ' Short circuit reactance deviation with respect to the nominal value espressed in %

                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If


            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_

            x = CheckAndCreateCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_)

            m_DummyData.CalcMeasures(x).number = 1
            m_DummyData.CalcMeasures(x).meastype = STSPrint.CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_

            ' Short circuit impedance at nominal power measured and expressed in %
            m_DummyData.CalcMeasures(x).ZkNom100 = m_MyData.PT_Header(0).Zpu3ph

            ' Short circuit impedance at nominal power calculated and expressed in %
            ' ATTENZIONE converto la potenza in MVA e la tensione in tensione concatenata in KV
            m_DummyData.CalcMeasures(x).Zk100 = (1 / 60) * (Zkcalc_fcap + Zkcalc_fcab + Zkcalc_fcac) * (ratio / 1000) / ((Vlowth / 1000) ^ 2)

            ' Short circuit impedance deviation with respect to the nominal value espressed in %
            m_DummyData.CalcMeasures(x).DevZk100 = 100 * (m_DummyData.CalcMeasures(x).Zk100 - m_DummyData.CalcMeasures(x).ZkNom100) / m_DummyData.CalcMeasures(x).ZkNom100

            ' Short circuit reactance at nominal power threoretical and expressed in %
            If ((WLoss / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).ZkNom100 ^ 2 Then
                m_DummyData.CalcMeasures(x).XkNom100 = -1
            Else
                m_DummyData.CalcMeasures(x).XkNom100 = Math.Sqrt((m_DummyData.CalcMeasures(x).ZkNom100 ^ 2) _
                                                                 - (((WLoss / ratio) * 100) ^ 2))

            End If

            ' Short circuit reactance at nominal power calculated and expressed in %
            If ((WLoss_3ph / ratio) * 100) ^ 2 > m_DummyData.CalcMeasures(x).Zk100 ^ 2 Then
                m_DummyData.CalcMeasures(x).Xk100 = -1
                m_DummyData.CalcMeasures(x).DevXk100 = -1
            Else
                m_DummyData.CalcMeasures(x).Xk100 = Math.Sqrt((m_DummyData.CalcMeasures(x).Zk100 ^ 2) _
                                                              - (((WLoss_3ph / ratio) * 100) ^ 2))
                ' Short circuit reactance deviation with respect to the nominal value espressed in %

                m_DummyData.CalcMeasures(x).DevXk100 = 100 * (m_DummyData.CalcMeasures(x).Xk100 - m_DummyData.CalcMeasures(x).XkNom100) / m_DummyData.CalcMeasures(x).XkNom100
            End If

            m_DummyData.CalcMeasures(x).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_
        Else
            ' Three-phase results are all or nothing: a missing phase removes all three records.
            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_A_)
            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_B_)
            Call Me.CheckAndDeleteCalcMeasure(CommonEnums.PTSHORTZ_MEASTYPE.THREEPHASE_C_)

        End If


    End Sub


    ''' <summary>
    ''' Returns the index of the first entry of the given type, appending a new entry when none
    ''' exists. Called with Nothing, it creates a one-element array.
    ''' </summary>
    Public Function CheckAndCreateCalcMeasure(ByVal meastype As CommonEnums.PTSHORTZ_MEASTYPE) As Integer

        Dim MeasureFound As Boolean = False
        Dim x As Integer

        If m_DummyData.CalcMeasures IsNot Nothing Then

            For x = 0 To m_DummyData.CalcMeasures.Length() - 1

                If m_DummyData.CalcMeasures(x).meastype = meastype Then
                    CheckAndCreateCalcMeasure = x
                    MeasureFound = True
                    Exit For
                End If
            Next

            If MeasureFound = False Then

                ' ReDim Preserve copies the whole array to grow it by one element. The new element
                ' starts with default values.
                ReDim Preserve m_DummyData.CalcMeasures(m_DummyData.CalcMeasures.Length())

                CheckAndCreateCalcMeasure = m_DummyData.CalcMeasures.Length() - 1

                ' Only a newly created entry is reset to UNDETERMINED_. A reused entry keeps its
                ' evaluation state.
                m_DummyData.CalcMeasures(CheckAndCreateCalcMeasure).evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_
            End If


        Else

            ReDim m_DummyData.CalcMeasures(0)

            CheckAndCreateCalcMeasure = 0

            m_DummyData.CalcMeasures(CheckAndCreateCalcMeasure).evaluation.evaluated = STSPrint.structures.EVALUATED_.UNDETERMINED_

        End If

    End Function

    ''' <summary>
    ''' Removes only the first entry of the given type. When the array is Nothing or holds no such
    ''' entry, nothing changes.
    ''' </summary>
    Public Sub CheckAndDeleteCalcMeasure(ByVal meastype As CommonEnums.PTSHORTZ_MEASTYPE)

        Dim MeasureFound As Boolean = False
        Dim x As Integer
        Dim FoundIndex As Integer

        If Not (m_DummyData.CalcMeasures Is Nothing) Then

            For x = 0 To m_DummyData.CalcMeasures.Length() - 1

                If m_DummyData.CalcMeasures(x).meastype = meastype Then
                    FoundIndex = x
                    MeasureFound = True
                    Exit For
                End If

            Next

        End If

        If MeasureFound = True Then

            ' deleting the item
            m_DummyData.CalcMeasures = RemoveArrayIndex(m_DummyData.CalcMeasures, FoundIndex)

        End If

    End Sub


    ''' <summary>
    ''' Derives impedance, resistance, reactance, loss and inductance for the measurement at
    ''' MeasureIndex. Measures must not be Nothing and MeasureIndex must be within range.
    ''' </summary>
    Private Sub CalcResults()


        Dim Rcorr As Double = 0

        ' With compensation off, Rcorr 1 leaves the resistance unchanged.
        If (m_DummyData.Compensate = True) Then
            Rcorr = m_DummyData.k

        Else
            Rcorr = 1

        End If

        ' Partial executions are calculated here too, but CalculateShortCircuitZ later uses only
        ' those completed OK.
        If (m_DummyData.Measures(m_DummyData.MeasureIndex).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTED_ _
            Or m_DummyData.Measures(m_DummyData.MeasureIndex).evaluation.execution = STSPrint.structures.EXECUTION_.EXECUTING_) Then

            ' A zero current gives Infinity or NaN here, and it spreads to every value below.
            m_DummyData.Measures(m_DummyData.MeasureIndex).ZkMeas = (m_DummyData.Measures(m_DummyData.MeasureIndex).voltagemeas / m_DummyData.Measures(m_DummyData.MeasureIndex).currentmeas)
            ' FiVac is in degrees. Example: 100 V and 10 A at 60° give Zk 10, Rk 5 and Xk ≈ 8.66.
            m_DummyData.Measures(m_DummyData.MeasureIndex).RkMeas = (m_DummyData.Measures(m_DummyData.MeasureIndex).ZkMeas * Math.Cos(m_DummyData.Measures(m_DummyData.MeasureIndex).FiVac * Math.PI / 180))

            ' Only the resistance is corrected by k. The reactance stays as measured, and Zkcalc
            ' is recombined from the two.
            m_DummyData.Measures(m_DummyData.MeasureIndex).Rkcalc = m_DummyData.Measures(m_DummyData.MeasureIndex).RkMeas * Rcorr

            m_DummyData.Measures(m_DummyData.MeasureIndex).Xk = m_DummyData.Measures(m_DummyData.MeasureIndex).ZkMeas * Math.Sin(m_DummyData.Measures(m_DummyData.MeasureIndex).FiVac * Math.PI / 180)
            m_DummyData.Measures(m_DummyData.MeasureIndex).Zkcalc = System.Math.Sqrt((m_DummyData.Measures(m_DummyData.MeasureIndex).Rkcalc ^ 2) + (m_DummyData.Measures(m_DummyData.MeasureIndex).Xk ^ 2))

            ' The loss uses the uncorrected RkMeas, so compensation does not change WattLoss.
            m_DummyData.Measures(m_DummyData.MeasureIndex).WattLoss = m_DummyData.Measures(m_DummyData.MeasureIndex).RkMeas * (m_DummyData.Measures(m_DummyData.MeasureIndex).currentmeas ^ 2)

            ' Example: Xk 31.4 at 50 Hz gives Lk ≈ 0.1.
            m_DummyData.Measures(m_DummyData.MeasureIndex).Lk = (m_DummyData.Measures(m_DummyData.MeasureIndex).Xk / (2 * Math.PI * m_DummyData.Measures(m_DummyData.MeasureIndex).frequency))

        End If

    End Sub


    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click

        Const nome_sub As String = "ucPTShortZ:btnHelp_Click"
        gcNomProc.Add(nome_sub)
        On Error GoTo Errp

        Dim nomeImmagine As String
        Dim Form As FrmHelpImage
        Dim sType As String
        Dim sRange As String
        Dim sRelType As String
        Dim sCategory As String
        Dim DUTtype As structures.PT_TYPES
        Dim nomeimmaginestcs As String
        Dim nomeimmaginestcsp As String
        Dim sGroup As String = String.Empty
        Dim PTShortZType As CommonEnums.PTSHORTZ_TYPE

        '' added 02/02/2022
        PTShortZType = Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, m_MyData.PT_Header(0).PtConfiguration.PTType)

        Select Case PTShortZType

            Case CommonEnums.PTSHORTZ_TYPE.HV_LV_

                ' The group part of the image name lists the source winding first, so LV_HV
                ' reverses the HV_LV order.
                sGroup = GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Primary) _
                        & GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Secondary)

            Case CommonEnums.PTSHORTZ_TYPE.LV_HV_

                sGroup = GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Secondary) _
                         & GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Primary)

            Case CommonEnums.PTSHORTZ_TYPE.HV_T_

                sGroup = GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Primary) _
                        & GetGroupTertiaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Primary, m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Tertiary)

            Case CommonEnums.PTSHORTZ_TYPE.LV_T_

                sGroup = GetGroupPrimaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Secondary) _
                         & GetGroupTertiaryDesc(m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Secondary, m_MyData.PT_Header(0).PtConfiguration.VectorGroup.Tertiary)


        End Select


        'Il nome dell'immagine contiene la tipologia in fase di costruzione di prova (sempre)
        'e la tipologia in fase di relazione (solo se segue il grafico)

        sRelType = String.Empty

        ' Tabs 0 to 2 hold per-phase measures and tabs 3 to 5 three-phase ones. Any other tab
        ' leaves this part of the name empty.
        Select Case tcMeasures.SelectedIndex

            Case 0, 1, 2      'Misure zkPerPhase

                sRelType = "per phase"

            Case 3, 4, 5     'Misure zkTrePhase

                sRelType = "three phase"

        End Select

        sRange = String.Empty

        ' Ranges not listed leave sRange empty, and the name then carries no range text.
        Select Case m_DummyData.TestRange

            Case RANGE_OUTPUTS.AC_140V_, RANGE_OUTPUTS.AC_70V_

                sRange = "140_70V"

            Case RANGE_OUTPUTS.AC_500V_

                sRange = "500V"


        End Select

        sType = String.Empty

        If m_MyData.PT_Header Is Nothing Then
            DUTtype = structures.PT_TYPES.THREEWINDING_
        Else
            DUTtype = m_MyData.PT_Header(0).PtConfiguration.PTType
        End If

        ' Only the LV-side types add a suffix. HV_LV and HV_T names end right after the range.
        Select Case Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, DUTtype)

            Case CommonEnums.PTSHORTZ_TYPE.LV_HV_

                sType = " LV HV"

            Case CommonEnums.PTSHORTZ_TYPE.LV_T_

                sType = " LVT"

        End Select

        sCategory = String.Empty

        Select Case Combos.GetOutputPTShortZType(cmbRatioType.SelectedIndex, DUTtype)

            Case CommonEnums.PTSHORTZ_TYPE.LV_HV_

                sCategory = " LV HV"

            Case CommonEnums.PTSHORTZ_TYPE.LV_T_

                sCategory = " LVT"

            Case CommonEnums.PTSHORTZ_TYPE.HV_LV_

                sCategory = " HV LV"

            Case CommonEnums.PTSHORTZ_TYPE.HV_T_

                sCategory = " HVT"


        End Select

        ' Example: per-phase, range AC_500V_, type LV_HV gives "PT - Short Z <group> per phase
        ' 500V LV HV.jpg" before GetHelpImageFullPath.
        nomeImmagine = g_fMain.GetHelpImageFullPath(String.Format("PT - Short Z {0} {1} {2}{3}.jpg", sGroup, sRelType, sRange, sType))
        nomeimmaginestcs = String.Empty
        nomeimmaginestcsp = String.Empty


        ' The tap-changer images are named only when STCS is enabled. Otherwise the form receives
        ' empty names for them.
        If m_DummyData.TapChanger.STCS Then

            nomeimmaginestcs = g_fMain.GetHelpImageFullPath(String.Format("PT - Short Z STCS {0}{1}.jpg", sRange, sCategory))
            ' The format string has only {1}, so only sCategory enters this name.
            nomeimmaginestcsp = g_fMain.GetHelpImageFullPath(String.Format("PT - Short Z STCSP{1}.jpg", sRange, sCategory))

        End If

        Form = New FrmHelpImage()
        Form.Filename = nomeImmagine
        Form.FilenameStcs = nomeimmaginestcs
        Form.FilenameStcsPlus = nomeimmaginestcsp
        Form.ShowDialog()

Fine:
        Exit Sub

Errp:
        nGestError = GestError(False)
        ' GestError decides the recovery: 1 retries the failing statement, 2 skips it, and any
        ' other value leaves the sub.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case Else
                GoTo Fine
        End Select

    End Sub

    Private Sub gboCompensation_Enter(eventSender As Object, eventArgs As EventArgs) Handles gboCompensation.Enter

    End Sub

    Private Sub EventCheckedChanged_chkTapSTCS(eventSender As Object, eventArgs As System.EventArgs) Handles chkSTCS.CheckedChanged


        ' Events raised while the control fills its fields are ignored, so the initial setup does
        ' not write back into the data.
        If Not m_IsLoaded Then
            Exit Sub

        End If


        m_DummyData.TapChanger.STCS = chkSTCS.Checked

        ' The tap-changer panel follows the checkbox state.
        PnlTapChanger.Visible = CType(eventSender, CheckBox).Checked

    End Sub

    ''' <summary>
    ''' Handles both the tap and the phase combo, so either change reloads and saves the tap-changer
    ''' settings.
    ''' </summary>
    Private Sub EventSelectedIndexChanged_cmbSTCSAutoTap(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSTCSAutoTap.SelectedIndexChanged, cmbSTCSAutoPhase.SelectedIndexChanged

        If Not m_IsLoaded Then
            Exit Sub

        End If


        m_DummyData.TapChanger.AutoTap = Combos.GetOutputTrasfoAutoTap(cmbSTCSAutoTap.SelectedIndex)
        ' The actual tap is read before the combo is reloaded, because reloading can clear the
        ' selection. The value is 1-based.
        m_DummyData.TapChanger.ActualTap = cmbSTCSActualTap.SelectedIndex + 1

        If m_DummyData.TapChanger.STCS = True And (m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.OLTC_ Or m_DummyData.TapChanger.AutoTap = PT_TAPTYPE.DETC_) Then

            ' The tap list depends on AutoTap, so it is rebuilt only for OLTC_ and
            ' DETC_ with STCS on.
            Combos.LoadComboSTCSTaps(cmbSTCSActualTap, m_DummyData.TapChanger.AutoTap, m_MyData.PT_Header)

            ' The previous tap is restored only if it still fits the reloaded list. Otherwise the
            ' combo keeps whatever the reload left.
            If m_DummyData.TapChanger.ActualTap > 0 And (m_DummyData.TapChanger.ActualTap <= cmbSTCSActualTap.Items.Count()) Then

                cmbSTCSActualTap.SelectedIndex = m_DummyData.TapChanger.ActualTap - 1

            End If

        End If

        ' Values are saved before visibility is updated, so the visibility works from the new
        ' settings.
        SaveValues(m_DummyData)

        SetSTCSOptionsVisibility(m_DummyData)


    End Sub

End Class
