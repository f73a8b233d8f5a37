' Builds the sweep header block for each test in the tan-delta spreadsheet report, and opens a
' help image for the current test. WriteSweepHeader gets a running row index and two sweep
' counters from its caller, all ByRef, so each call numbers its own sweep and leaves row on the
' first free line for data. Label text comes from ReportMessages, and the header and detail
' columns follow the SW_PFNaming and SW_PFValue settings in m_MyData.SwInfo. The help handler
' builds an image file name from the result type, the transformer configuration and the test type,
' then shows it in a modal FrmHelpImage. Both routines push their name onto gcNomProc and send
' errors through GestError.
Option Compare Text

Imports STSPrint
Imports STSPRO.MDGlobal

Partial Public Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Writes four rows starting at row. They are a numbered title, a label row and a value row
    ''' (capacitance, nominal C, dissipation value, line frequency and k), and a detail header of 21
    ''' columns (0 to 20). On success row ends four lines below where it started. freqSweepNumber
    ''' and voltageSweepNumber count independently across calls and are never reset here, so the
    ''' caller keeps them for the whole sheet.
    ''' </summary>
    Private Sub WriteSweepHeader(ByRef sheet As NPOI.SS.UserModel.ISheet, ByRef row As Integer, _
                                    ByVal testIdx As Integer, ByRef freqSweepNumber As Integer, _
                                    ByRef voltageSweepNumber As Integer)
        ' Pushes the procedure name onto gcNomProc. The matching Remove at error_2 is reached on
        ' both the normal path and the error path.
        gcNomProc.Add("ucTANDeltaAuto:WriteSweepHeader")
        On Error GoTo error_
        Dim number As Integer = 1
        ' Only the counter for this test's sweep kind is advanced. Example: with freqSweepNumber =
        ' 1, a frequency test makes it 2 and the title ends in 2, while voltageSweepNumber is
        ' untouched. Any other Sweep value leaves both counters alone and the title uses 1.
        Select Case m_DummyData.Tests(testIdx).Sweep
            Case STSPrint.structures.TDTESTSWEEP.FREQUENCY_
                freqSweepNumber += 1
                number = freqSweepNumber
            Case STSPrint.structures.TDTESTSWEEP.VOLTAGE_
                voltageSweepNumber += 1
                number = voltageSweepNumber
        End Select

        SetSheetCell(sheet, row, 0, String.Format("{0} {1}", ReportMessages(603), number), False, Nothing)
        row += 1
        SetSheetCell(sheet, row, 0, ReportMessages(823), False, headerStyle)
        SetSheetCell(sheet, row, 1, ReportMessages(824), False, headerStyle)
        Dim strOrgText As String = String.Empty

        ' The third column label follows the naming setting. Any other SW_PFNaming value leaves
        ' the label empty, though the [%] suffix below can still be added.
        Select Case m_MyData.SwInfo.SW_PFNaming
            Case STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA
                strOrgText = ReportMessages(825)

            Case STSPrint.CommonEnums.SWINFO_PF_NAMING.PF
                strOrgText = ReportMessages(849)

            Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF
                strOrgText = ReportMessages(848)

        End Select

        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            strOrgText = String.Format("{0} [%]", strOrgText)

        End If

        SetSheetCell(sheet, row, 2, strOrgText, False, headerStyle)
        SetSheetCell(sheet, row, 3, ReportMessages(826), False, headerStyle)
        SetSheetCell(sheet, row, 4, ReportMessages(827), False, headerStyle)
        row += 1
        SetSheetCell(sheet, row, 0, MD_STSPRO.GetTDCapacitanceDesc(m_DummyData.Tests(testIdx).TDCap), False, headerData)
        SetSheetCell(sheet, row, 1, m_DummyData.Cnominal, True, headerData)

        ' Percentage mode scales the fraction by 100, so a DFNominal of 0.004 is written as 0.4.
        ' Otherwise the raw value is written with the headerDataEsp style instead of headerData.
        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            SetSheetCell(sheet, row, 2, m_DummyData.DFNominal * 100, True, headerData)
        Else
            SetSheetCell(sheet, row, 2, m_DummyData.DFNominal, True, headerDataEsp)

        End If

        SetSheetCell(sheet, row, 3, GetOutputLineFrequencyValue(g_EnvironmentPref.SW_LineFrequency), True, headerData)
        SetSheetCell(sheet, row, 4, m_DummyData.Tests(testIdx).k, True, headerData)
        row += 1
        SetSheetCell(sheet, row, 0, ReportMessages(828), False, detailHeader)
        SetSheetCell(sheet, row, 1, ReportMessages(829), False, detailHeader)
        SetSheetCell(sheet, row, 2, ReportMessages(830), False, detailHeader)
        SetSheetCell(sheet, row, 3, ReportMessages(831), False, detailHeader)
        SetSheetCell(sheet, row, 4, ReportMessages(832), False, detailHeader)
        Dim DLabel As String = String.Empty
        Dim RDLabel As String = String.Empty
        ' TANDELTA and PF share the same pair of delta labels, and only DF switches to its own
        ' pair. In percentage mode the [%] suffix is added to these labels and to columns 7 and 8.
        Select Case m_MyData.SwInfo.SW_PFNaming
            Case STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA, STSPrint.CommonEnums.SWINFO_PF_NAMING.PF
                DLabel = ReportMessages(833)
                RDLabel = ReportMessages(834)

            Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF
                DLabel = ReportMessages(850)
                RDLabel = ReportMessages(851)

        End Select

        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            SetSheetCell(sheet, row, 5, DLabel & " [%]", False, detailHeader)
            SetSheetCell(sheet, row, 6, RDLabel & " [%]", False, detailHeader)
            SetSheetCell(sheet, row, 7, ReportMessages(835) & " [%]", False, detailHeader)
            SetSheetCell(sheet, row, 8, ReportMessages(836) & " [%]", False, detailHeader)

        Else
            SetSheetCell(sheet, row, 5, DLabel, False, detailHeader)
            SetSheetCell(sheet, row, 6, RDLabel, False, detailHeader)
            SetSheetCell(sheet, row, 7, ReportMessages(835), False, detailHeader)
            SetSheetCell(sheet, row, 8, ReportMessages(836), False, detailHeader)

        End If

        SetSheetCell(sheet, row, 9, ReportMessages(837), False, detailHeader)
        ' Columns 10 to 20 are written with no style, unlike columns 0 to 9, which use
        ' detailHeader.
        SetSheetCell(sheet, row, 10, ReportMessages(838), False, Nothing)
        SetSheetCell(sheet, row, 11, ReportMessages(839), False, Nothing)
        SetSheetCell(sheet, row, 12, ReportMessages(840), False, Nothing)
        SetSheetCell(sheet, row, 13, ReportMessages(841), False, Nothing)
        SetSheetCell(sheet, row, 14, ReportMessages(842), False, Nothing)
        SetSheetCell(sheet, row, 15, ReportMessages(843), False, Nothing)
        SetSheetCell(sheet, row, 16, ReportMessages(844), False, Nothing)
        SetSheetCell(sheet, row, 17, ReportMessages(845), False, Nothing)
        SetSheetCell(sheet, row, 18, ReportMessages(846), False, Nothing)
        SetSheetCell(sheet, row, 19, ReportMessages(847), False, Nothing)
        SetSheetCell(sheet, row, 20, ReportMessages(902), False, Nothing)

        ' Leaves row on the line after the detail header, where the caller's data rows start.
        row += 1
        GoTo error_2
error_:
        ' GestError chooses the recovery. A result of 1 retries the failing statement, 2 skips it,
        ' and 0 ends the method; any other value also falls through to error_2. After a skip or an
        ' early exit, row may have advanced only part of the way.
        nGestError = GestError(False) 'Compruebo el error producido y actuo de conformidad
        Select Case nGestError
         Case 1
           Resume
         Case 2
           Resume Next
         Case 0
            GoTo error_2
      End Select
error_2:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    ''' <summary>
    ''' Picks a help picture name from the result type and the current test, then shows it. VT, CT
    ''' and PT results get an image; other result types and PT types not listed return without
    ''' showing anything.
    ''' </summary>
    Private Sub btnHelp_Click(sender As Object, e As System.EventArgs) Handles btnHelp.Click
        gcNomProc.Add("ucTANDeltaAuto:btnHelp_Click")
        On Error GoTo error_
        Dim strFilename As String = String.Empty
        Select Case MD_STSPRO.GetResultType(m_MyData)

            Case MD_STSPRO.RESULT_TYPE.VOLTAGE_TRANSFORMER
                strFilename = "VT - TD C"

            Case MD_STSPRO.RESULT_TYPE.CURRENT_TRANSFORMER
                ' Example: a CT_ test on CT_C1_ gives "CT - TD bushing C1.jpg", and other
                ' capacitances keep the plain "CT - TD".
                If m_DummyData.TDTestType = STSPrint.structures.TDTESTTYPE.CT_ Then
                    strFilename = "CT - TD"
                    Select Case m_DummyData.TDCapacitance
                        Case STSPrint.structures.TDCAPACITANCE.CT_C1_
                            strFilename &= " bushing C1"
                        Case STSPrint.structures.TDCAPACITANCE.CT_C2_
                            strFilename &= " C2"

                    End Select

                End If

            Case MD_STSPRO.RESULT_TYPE.POWER_TRANSFORMER
                strFilename = "TD - PT"
                Select Case m_PTConf.PTType
                    Case STSPrint.structures.PT_TYPES.TWOWINDING_
                        strFilename &= " 2 windings"
                    Case STSPrint.structures.PT_TYPES.THREEWINDING_
                        strFilename &= " 3 windings"
                    Case STSPrint.structures.PT_TYPES.AUTOTRASFO2WIND_
                        strFilename &= " auto"
                    Case STSPrint.structures.PT_TYPES.AUTOTRASFO3WIND_
                        strFilename &= " auto with tert"
                    Case Else
                        Exit Sub
                End Select

                ' Winding tests append a capacitance code only when TDCapacitance is nonzero.
                ' Example: a two-winding PT with PT_HV_WINDING_ and a nonzero TDCapacitance gives
                ' "TD - PT 2 windings CH.jpg". Test types not listed here keep just the PT type
                ' suffix.
                Select Case m_DummyData.TDTestType
                    Case STSPrint.structures.TDTESTTYPE.PT_HV_WINDING_
                        If m_DummyData.TDCapacitance <> 0 Then
                            strFilename &= " CH"
                        End If
                    Case STSPrint.structures.TDTESTTYPE.PT_LV_WINDING_
                        If m_DummyData.TDCapacitance <> 0 Then
                            strFilename &= " CL"
                        End If
                    Case STSPrint.structures.TDTESTTYPE.PT_T_WINDING_
                        If m_DummyData.TDCapacitance <> 0 Then
                            strFilename &= " CT"
                        End If

                    Case STSPrint.structures.TDTESTTYPE.PT_HV_BUSHING_R_, _
                        STSPrint.structures.TDTESTTYPE.PT_HV_BUSHING_S_, _
                        STSPrint.structures.TDTESTTYPE.PT_HV_BUSHING_T_, _
                        STSPrint.structures.TDTESTTYPE.PT_HV_BUSHING_N_, _
                        STSPrint.structures.TDTESTTYPE.PT_LV_BUSHING_R_, _
                        STSPrint.structures.TDTESTTYPE.PT_LV_BUSHING_S_, _
                        STSPrint.structures.TDTESTTYPE.PT_LV_BUSHING_T_, _
                        STSPrint.structures.TDTESTTYPE.PT_LV_BUSHING_N_, _
                        STSPrint.structures.TDTESTTYPE.PT_T_BUSHING_R_, _
                        STSPrint.structures.TDTESTTYPE.PT_T_BUSHING_S_, _
                        STSPrint.structures.TDTESTTYPE.PT_T_BUSHING_T_, _
                        STSPrint.structures.TDTESTTYPE.PT_T_BUSHING_N_

                        ' Three-winding tests restart the name, so the winding suffix from above
                        ' is dropped. For example, PT_BUSHING_C1_ gives "TD - PT bushing C1.jpg".
                        strFilename = "TD - PT"
                        Select Case m_DummyData.TDCapacitance
                            Case STSPrint.structures.TDCAPACITANCE.PT_BUSHING_C1_
                                strFilename &= " bushing C1"
                            Case STSPrint.structures.TDCAPACITANCE.PT_BUSHING_C2_
                                strFilename &= " bushing C2"
                            Case STSPrint.structures.TDCAPACITANCE.PT_BUSHING_HOTCOLLAR_
                                strFilename &= " bushing HOT COLLAR"
                        End Select

                    ' Oil tests also drop the winding suffix, giving "TD - PT oil.jpg" whatever
                    ' the PT type.
                    Case STSPrint.structures.TDTESTTYPE.PT_OIL_
                        strFilename = "TD - PT"
                        strFilename &= " oil"

                End Select

            Case MD_STSPRO.RESULT_TYPE.REACTOR
                Exit Sub

            Case MD_STSPRO.RESULT_TYPE.CIRCUIT_BREAKER
                Exit Sub
            Case MD_STSPRO.RESULT_TYPE.TANDELTA
                Exit Sub
            Case MD_STSPRO.RESULT_TYPE.GROUND_GRID
                Exit Sub
            Case MD_STSPRO.RESULT_TYPE.MICRO_OHMMETER
                Exit Sub
            Case MD_STSPRO.RESULT_TYPE.MANUAL_MEASURES
                Exit Sub

            Case Else
                Exit Sub
        End Select
        strFilename &= ".jpg"
        Dim newHelp As New FrmHelpImage
        ' The main form turns the built name into a full path, and ShowDialog blocks until the
        ' help window closes.
        newHelp.Filename = g_fMain.GetHelpImageFullPath(strFilename)
        newHelp.ShowDialog()
        Exit Sub
error_:
        ' Same recovery codes as in WriteSweepHeader. Here 0 returns without showing help.
        nGestError = GestError(False) 'Compruebo el error producido y actuo de conformidad
        Select Case nGestError
        Case 1
            Resume
        Case 2
            Resume Next
        Case 0
            Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Delegate type for a method that takes one structDatabase by value.
    ''' </summary>
    Private Delegate Sub RaiseDeviceValues(ByVal Database As STSPrint.MDDatabase.structDatabase)

Private Sub lblHeader_TextChanged(sender As System.Object, e As System.EventArgs) Handles lblHeader.TextChanged

End Sub

Private Sub btnStop_EnabledChanged(sender As Object, e As System.EventArgs) Handles btnStop.EnabledChanged

End Sub
End Class
