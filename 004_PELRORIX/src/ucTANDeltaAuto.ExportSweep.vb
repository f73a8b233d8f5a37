' Writes automatic test results into an NPOI worksheet, one row per measurement point.
' WriteSingleHeader writes the column-title row once, while the shared row counter is still 0.
' WriteSweep then writes a sweep's own header followed by its detail rows. Both advance the same
' ByRef row counter, so successive calls stack downward. The naming and percentage settings in
' m_MyData.SwInfo decide which label or quantity appears and whether values are multiplied by 100
' with a [%] suffix on labels. Each routine adds its name to gcNomProc on entry, removes it on
' exit, and routes runtime errors through GestError.
Option Compare Text

Partial Class ucTANDeltaAuto
    Inherits System.Windows.Forms.UserControl

#Region "METODI FUNZIONI TAN DELTA"

    Private Sub WriteSingleHeader(ByRef workbook As NPOI.SS.UserModel.IWorkbook, ByRef sheet As NPOI.SS.UserModel.ISheet, ByRef row As Integer)

        ' Paired with the Remove at exit_, so the entry added here is dropped on every path that
        ' reaches exit_.
        gcNomProc.Add("ucTANDeltaAuto:WriteSingleHeader")

        On Error GoTo error_

        ' Acts only on the first call for a sheet: with row 0 it writes titles on row 1 and leaves
        ' row at 2. Any nonzero row returns with row unchanged, so calling it before each sweep is
        ' harmless.
        If row = 0 Then
            row = 1

            ' Columns 0 to 4 use headerStyle, 5 to 14 use detailHeader, and 15 to 25 get no style.
            SetSheetCell(sheet, row, 0, ReportMessages(823), False, headerStyle)
            SetSheetCell(sheet, row, 1, ReportMessages(824), False, headerStyle)

            Dim pfNamingStr As String = String.Empty

            ' If the naming setting matches none of the three cases, column 2 gets only the
            ' possible " [%]" suffix on an empty string.
            Select Case m_MyData.SwInfo.SW_PFNaming
                Case STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA
                    pfNamingStr = ReportMessages(825)
                Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF
                    pfNamingStr = ReportMessages(848)
                Case STSPrint.CommonEnums.SWINFO_PF_NAMING.PF
                    pfNamingStr = ReportMessages(849)
            End Select

            If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                pfNamingStr = String.Format("{0} [%]", pfNamingStr)
            End If
            SetSheetCell(sheet, row, 2, pfNamingStr, False, headerStyle)
            SetSheetCell(sheet, row, 3, ReportMessages(826), False, headerStyle)
            SetSheetCell(sheet, row, 4, ReportMessages(827), False, headerStyle)
            SetSheetCell(sheet, row, 5, ReportMessages(828), False, detailHeader)
            SetSheetCell(sheet, row, 6, ReportMessages(829), False, detailHeader)
            SetSheetCell(sheet, row, 7, ReportMessages(830), False, detailHeader)
            SetSheetCell(sheet, row, 8, ReportMessages(831), False, detailHeader)
            SetSheetCell(sheet, row, 9, ReportMessages(832), False, detailHeader)

            Dim tdIstr As String = String.Empty
            Dim tdIIstr As String = String.Empty

            Select Case m_MyData.SwInfo.SW_PFNaming
                Case STSPrint.CommonEnums.SWINFO_PF_NAMING.PF, STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA
                    tdIstr = ReportMessages(833)
                    tdIIstr = ReportMessages(834)
                Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF
                    tdIstr = ReportMessages(850)
                    tdIIstr = ReportMessages(851)
            End Select

            ' The percentage suffix here must agree with the pf_value scaling in WriteSweep, which
            ' multiplies the matching values by 100.
            If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
                SetSheetCell(sheet, row, 10, String.Concat(tdIstr, " [%]"), False, detailHeader)
                SetSheetCell(sheet, row, 11, String.Concat(tdIIstr, " [%]"), False, detailHeader)
                SetSheetCell(sheet, row, 12, ReportMessages(835) & " [%]", False, detailHeader)
                SetSheetCell(sheet, row, 13, ReportMessages(836) & " [%]", False, detailHeader)
            Else
                SetSheetCell(sheet, row, 10, tdIstr, False, detailHeader)
                SetSheetCell(sheet, row, 11, tdIIstr, False, detailHeader)
                SetSheetCell(sheet, row, 12, ReportMessages(835), False, detailHeader)
                SetSheetCell(sheet, row, 13, ReportMessages(836), False, detailHeader)
            End If

            SetSheetCell(sheet, row, 14, ReportMessages(837), False, detailHeader)
            SetSheetCell(sheet, row, 15, ReportMessages(838), False, Nothing)
            SetSheetCell(sheet, row, 16, ReportMessages(839), False, Nothing)
            SetSheetCell(sheet, row, 17, ReportMessages(840), False, Nothing)
            SetSheetCell(sheet, row, 18, ReportMessages(841), False, Nothing)
            SetSheetCell(sheet, row, 19, ReportMessages(842), False, Nothing)
            SetSheetCell(sheet, row, 20, ReportMessages(843), False, Nothing)
            SetSheetCell(sheet, row, 21, ReportMessages(844), False, Nothing)
            SetSheetCell(sheet, row, 22, ReportMessages(845), False, Nothing)
            SetSheetCell(sheet, row, 23, ReportMessages(846), False, Nothing)
            SetSheetCell(sheet, row, 24, ReportMessages(847), False, Nothing)
            SetSheetCell(sheet, row, 25, ReportMessages(902), False, Nothing)

            row += 1
        End If

        GoTo exit_
' GestError's answer picks the recovery: 1 retries the failing statement, 2 continues after it,
' and 0 or any other value falls through to exit_.
error_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_:
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

    Private Sub WriteSweep(tests As STSPrint.structures.struct_TDTestsAuto, ByRef workbook As NPOI.SS.UserModel.IWorkbook, ByRef sheet As NPOI.SS.UserModel.ISheet,
                             ByRef row As Integer, ByVal testIdx As Integer, ByRef freqSweepNumber As Integer, ByRef voltageSweepNumber As Integer)

        gcNomProc.Add("ucTANDeltaAuto:WriteFrequencySweep")

        On Error GoTo error_

        ' The sweep header is written first, so the detail rows below start wherever
        ' WriteSweepHeader leaves row.
        WriteSweepHeader(sheet, row, testIdx, freqSweepNumber, voltageSweepNumber)

        ' Multiplier for the power-factor-style columns, for example a Td of 0.0035 becomes 0.35
        ' when the percentage setting is active.
        Dim pf_value As Integer = 1
        If m_MyData.SwInfo.SW_PFValue = STSPrint.CommonEnums.SWINFO_PF_VALUE.PERCENTAGE Then
            pf_value = 100
        End If

        ' A test that was not executed gets no detail rows, only the sweep header and the two-row
        ' gap added after the loop.
        If m_DummyData.Tests(testIdx).Evaluation.execution <> STSPrint.structures.EXECUTION_.NOT_EXECUTED_ Then
            Dim k As Integer = 0
            ' One spreadsheet row per element of TestDetails, read from m_DummyData, while display
            ' settings come from m_MyData.
            For k = m_DummyData.Tests(testIdx).TestDetails.GetLowerBound(0) To m_DummyData.Tests(testIdx).TestDetails.GetUpperBound(0)
                ' Voltage and frequency sweeps fill column 0; for other sweep types it stays empty.
                Select Case m_DummyData.Tests(testIdx).Sweep
                    Case STSPrint.structures.TDTESTSWEEP.FREQUENCY_
                        SetSheetCell(sheet, row, 0, m_DummyData.Tests(testIdx).TestDetails(k).Frequency, True, detailData)
                    Case STSPrint.structures.TDTESTSWEEP.VOLTAGE_
                        SetSheetCell(sheet, row, 0, m_DummyData.Tests(testIdx).TestDetails(k).Frequency, True, detailData)
                End Select

                ' The "#.0" format keeps one decimal and drops a leading zero, so 10000.25 becomes
                ' "10000.3" and 0.4 becomes ".4".
                SetSheetCell(sheet, row, 1, m_DummyData.Tests(testIdx).TestDetails(k).Vout.ToString("#.0"), True, Me.detailData)
                SetSheetCell(sheet, row, 2, m_DummyData.Tests(testIdx).TestDetails(k).Iout, True, Me.detailDataEsp)

                Dim mybReactor As Boolean = GetResultType(m_MyData) = RESULT_TYPE.REACTOR

                ' For reactor results the mode text is the test Number with a plural, for example
                ' 1 gives "1 inductor" and 3 gives "3 inductors". Because IIf evaluates all of its
                ' arguments, GetTDModeDesc is called in both cases.
                Dim modeStr As String = IIf(Not mybReactor,
                                            GetTDModeDesc(m_DummyData.Tests(testIdx).Mode),
                                            IIf(m_DummyData.Tests(testIdx).Number = 1,
                                                       m_DummyData.Tests(testIdx).Number & " inductor",
                                                       m_DummyData.Tests(testIdx).Number & " inductors")
                                           )

                SetSheetCell(sheet, row, 3, modeStr, False, Me.detailData)
                SetSheetCell(sheet, row, 4, m_DummyData.Tests(testIdx).TestDetails(k).Cp, True, Me.detailDataEsp)

                ' Column 5 holds CosPhi for US naming and Td otherwise. It is scaled by pf_value,
                ' as is column 6 below.
                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case STSPrint.CommonEnums.SWINFO_PF_NAMING.PF
                        SetSheetCell(sheet, row, 5, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).CosPhi * pf_value), True, Me.detailDataEsp)
                    Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF, STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        SetSheetCell(sheet, row, 5, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).Td * pf_value), True, Me.detailDataEsp)
                End Select

                Select Case m_MyData.SwInfo.SW_PFNaming
                    Case STSPrint.CommonEnums.SWINFO_PF_NAMING.PF
                        SetSheetCell(sheet, row, 6, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).CosPhiCalc * pf_value), True, Me.detailDataEsp)
                    Case STSPrint.CommonEnums.SWINFO_PF_NAMING.DF, STSPrint.CommonEnums.SWINFO_PF_NAMING.TANDELTA
                        SetSheetCell(sheet, row, 6, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).TdCalc * pf_value), True, Me.detailDataEsp)
                End Select

                ' Columns 7 and 8 always hold CosPhi and CosPhiCalc, whatever the naming, so with
                ' PF naming they repeat columns 5 and 6.
                SetSheetCell(sheet, row, 7, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).CosPhi * pf_value), True, Me.detailDataEsp)
                SetSheetCell(sheet, row, 8, CDbl(m_DummyData.Tests(testIdx).TestDetails(k).CosPhiCalc * pf_value), True, Me.detailDataEsp)
                ' Loss, like the columns after it, is written without the pf_value scaling.
                SetSheetCell(sheet, row, 9, m_DummyData.Tests(testIdx).TestDetails(k).Loss, True, Me.detailDataEsp)

                SetSheetCell(sheet, row, 10, m_DummyData.Tests(testIdx).TestDetails(k).Loss10kV, True, Me.esponential)
                SetSheetCell(sheet, row, 11, m_DummyData.Tests(testIdx).TestDetails(k).Iout10kV, True, Me.esponential)

                SetSheetCell(sheet, row, 12, m_DummyData.Tests(testIdx).TestDetails(k).Rp, True, Me.esponential)
                SetSheetCell(sheet, row, 13, m_DummyData.Tests(testIdx).TestDetails(k).Qf, True, Me.esponential)

                SetSheetCell(sheet, row, 14, m_DummyData.Tests(testIdx).TestDetails(k).Ls, True, Me.esponential)
                SetSheetCell(sheet, row, 15, m_DummyData.Tests(testIdx).TestDetails(k).Rs, True, Me.esponential)
                SetSheetCell(sheet, row, 16, m_DummyData.Tests(testIdx).TestDetails(k).Z, True, Me.esponential)
                SetSheetCell(sheet, row, 17, m_DummyData.Tests(testIdx).TestDetails(k).phi, True, Me.esponential)

                ' Qtest and Stest are written as four-decimal strings with no style.
                SetSheetCell(sheet, row, 18, m_DummyData.Tests(testIdx).TestDetails(k).Qtest.ToString("#.0000"), True, Nothing)
                SetSheetCell(sheet, row, 19, m_DummyData.Tests(testIdx).TestDetails(k).Stest.ToString("#.0000"), True, Nothing)

                ' An ITotal of -1 marks a missing value, and column 20 is then left empty for that
                ' row.
                If Not m_DummyData.Tests(testIdx).TestDetails(k).ITotal = -1 Then
                    SetSheetCell(sheet, row, 20, CStr(m_DummyData.Tests(testIdx).TestDetails(k).ITotal), True, Me.detailDataEsp)
                End If

                row += 1
            Next k
        End If

        ' Adds a two-row gap after every sweep, executed or not, so the next sweep header does not
        ' touch these rows.
        row += 2

        GoTo exit_

error_:
        nGestError = GestError(False)
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
        End Select
exit_:
        ' Removes the entry at position Count, the name added at entry, keeping gcNomProc balanced
        ' after an error that ended at exit_.
        gcNomProc.Remove(gcNomProc.Count)
    End Sub

#End Region

End Class
